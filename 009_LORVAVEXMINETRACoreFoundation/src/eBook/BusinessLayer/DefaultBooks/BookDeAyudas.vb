Namespace eBook.BusinessLayer.BookDeAyudas
    ' The catalogs of the foreign trade complement (SAT c_Pais, c_Estado ...): each is a book, named
    ' like its class, with Clave and Descripcion; GetorCreateHelp gives the help over it (0 while
    ' the book is not installed).

    ''' <summary>
    ''' Catalog of países.
    ''' </summary>
    Public Class ccePais
        Public Const BookName As String = "ccePais"

        Public Function GetorCreateHelp() As Integer
            Return InternalBooks.ModCatalogBooks.GetOrCreateHelp(BookName, "Clave", "Descripcion")
        End Function
    End Class

    ''' <summary>
    ''' Catalog of estados.
    ''' </summary>
    Public Class cceEstado
        Public Const BookName As String = "cceEstado"

        Public Function GetorCreateHelp() As Integer
            Return InternalBooks.ModCatalogBooks.GetOrCreateHelp(BookName, "Clave", "Descripcion")
        End Function
    End Class

    ''' <summary>
    ''' Catalog of municipios.
    ''' </summary>
    Public Class cceMunicipio
        Public Const BookName As String = "cceMunicipio"

        Public Function GetorCreateHelp() As Integer
            Return InternalBooks.ModCatalogBooks.GetOrCreateHelp(BookName, "Clave", "Descripcion")
        End Function
    End Class

    ''' <summary>
    ''' Catalog of colonias.
    ''' </summary>
    Public Class cceColonias
        Public Const BookName As String = "cceColonias"

        Public Function GetorCreateHelp() As Integer
            Return InternalBooks.ModCatalogBooks.GetOrCreateHelp(BookName, "Clave", "Descripcion")
        End Function
    End Class

    ''' <summary>
    ''' Catalog of localidades.
    ''' </summary>
    Public Class cceLocalidades
        Public Const BookName As String = "cceLocalidades"

        Public Function GetorCreateHelp() As Integer
            Return InternalBooks.ModCatalogBooks.GetOrCreateHelp(BookName, "Clave", "Descripcion")
        End Function
    End Class

    ''' <summary>
    ''' Catalog of códigos postales.
    ''' </summary>
    Public Class cceCodigosPostales
        Public Const BookName As String = "cceCodigosPostales"

        Public Function GetorCreateHelp() As Integer
            Return InternalBooks.ModCatalogBooks.GetOrCreateHelp(BookName, "Clave", "Descripcion")
        End Function
    End Class

End Namespace
