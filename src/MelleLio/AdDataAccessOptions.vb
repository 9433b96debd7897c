Namespace MelleLio.Entities.Common

    ''' <summary>
    ''' Options for the help desk's data access calls; the page creates one for a search and sets none.
    ''' </summary>
    Public Class AdDataAccessOptions
    End Class

End Namespace
