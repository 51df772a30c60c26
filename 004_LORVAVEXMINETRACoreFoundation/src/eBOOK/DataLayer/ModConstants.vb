Namespace eBOOK.DataLayer
    ''' <summary>
    ''' Column names of the default books that the data classes put into their SQL.
    ''' </summary>
    Public Module ModConstants

        Public Class FieldConstants
            Public Const Code As String = "Clave"
            Public Const Description As String = "Descripcion"
            Public Const CategoryId As String = "IdCategoria"

            Public Class DefaultBooks
                Public Class HeaderNames
                    Public Const Name01 As String = "Name01"
                End Class
            End Class
        End Class

    End Module
End Namespace
