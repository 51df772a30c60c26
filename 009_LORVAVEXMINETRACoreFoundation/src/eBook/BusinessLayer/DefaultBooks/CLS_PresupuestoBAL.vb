' Describes the ePresupuesto default book. Two GetBookStructure overloads each assemble a
' CLS_BookStructure whose template fields come from CLS_SaldoBAL: the first uses the fixed book
' name, and the second appends a caller-given suffix. Book_Name reports the same constant to the
' CLS_BaseDefaultBook base.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Core.BusinessLayer


Namespace eBook.BusinessLayer.DefaultBooks
    Public Class CLS_PresupuestoBAL
        Inherits CLS_BaseDefaultBook

        ''' <summary>
        ''' Used at once as the description, header table name and name of the book, and returned by
        ''' Book_Name, so changing it renames all four.
        ''' </summary>
        Public Const BookName As String = "ePresupuesto"

        Public Function GetBookStructure(ByVal AssemblyName As String) As CLS_BookStructure
            Dim lBookStruct As CLS_BookStructure = Nothing
            Try

                Dim lBookInfo As CLS_BookInfo
                lBookInfo = New CLS_BookInfo

                With lBookInfo
                    .Description = BookName
                    .HeaderTableName = BookName
                    .Name = BookName
                End With
                Dim balSaldo = New CLS_SaldoBAL()
                Dim lTemplate As CLS_Template
                lTemplate = New CLS_Template

                With lTemplate
                    .Description = "eSaldo"
                    .Fields = CLS_SaldoBAL.GetTemplateFieldCollection
                End With

                lBookStruct = New CLS_BookStructure(AssemblyName, lBookInfo, "Book para la captura Presupuestos:", lTemplate)

            Catch ex As Exception
                Dim sMsg As String = String.Format("GetBookStructure: {0}", ex.Message)
                Throw New Exception(sMsg, ex)
            End Try
            Return lBookStruct
        End Function

        ''' <summary>
        ''' Variant for a suffixed book: BookNames "2024" yields the name "ePresupuesto-2024" and
        ''' the template description "eSaldo-2024". Unlike the first overload, it leaves
        ''' HeaderTableName unset.
        ''' </summary>
        Public Function GetBookStructure(ByVal AssemblyName As String, BookNames As String) As CLS_BookStructure
            Dim lBookStruct As CLS_BookStructure = Nothing
            Try

                Dim lBookInfo As CLS_BookInfo
                lBookInfo = New CLS_BookInfo

                With lBookInfo
                    .Description = BookName
                    .Name = $"{BookName}-{BookNames}"
                End With
                Dim balSaldo = New CLS_SaldoBAL()
                Dim lTemplate As CLS_Template
                lTemplate = New CLS_Template

                With lTemplate
                    .Description = $"eSaldo-{BookNames}"
                    .Fields = CLS_SaldoBAL.GetTemplateFieldCollection
                End With

                lBookStruct = New CLS_BookStructure(AssemblyName, lBookInfo, "Book para la captura de los saldos de las cuentas contables.", lTemplate)

            Catch ex As Exception
                Dim sMsg As String = String.Format("GetBookStructure: {0}", ex.Message)
                Throw New Exception(sMsg, ex)
            End Try
            Return lBookStruct
        End Function

        Public Overrides ReadOnly Property Book_Name As String
            Get
                Return BookName
            End Get
        End Property

        ''' <summary>
        ''' Empty override, so this book adds no field checks of its own.
        ''' </summary>
        Public Overrides Sub VerifyHelpinFields()

        End Sub

    End Class

End Namespace
