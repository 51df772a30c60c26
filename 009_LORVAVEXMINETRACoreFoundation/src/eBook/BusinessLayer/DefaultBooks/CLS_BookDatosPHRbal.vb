' Builds one PHR capture book structure from a template id, info type, company and year: it
' composes the book key and a descriptive label, then attaches the field collection from
' CLS_SubirDatosPHRbal. Create_sinfEF_BooksPHR calls it once for each info type and year it
' provides.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBook.BusinessLayer.DefaultBooks
    Public Class CLS_BookDatosPHRbal

        Public Function GetBookStructure(ByVal AssemblyName As String, ByVal IdPlantillaComun As String, ByVal TipoInfo As String, ByVal Empresa As String, ByVal Anio As String) As CLS_BookStructure

            Dim lBookStruct As CLS_BookStructure = Nothing

            Try

                ' The key is the template id, the info type padded to four characters, the
                ' company, then characters 3 and 4 of the year. For example "12", "R", "EMP",
                ' "2024" give "12R   EMP24". A year shorter than three characters adds nothing,
                ' since Mid then returns an empty string.
                Dim sCatPHR As String = IdPlantillaComun & TipoInfo.PadRight(4) & Empresa & Mid(Anio, 3, 2)
                Dim sClavePHR As String = ""
                ' Any type other than H, P or R leaves the label empty, giving a description such
                ' as EF__EMP_2024.
                Select Case TipoInfo
                    Case "H"
                        sClavePHR = "Histórico"
                    Case "P"
                        sClavePHR = "Plan"
                    Case "R"
                        sClavePHR = "Real"
                End Select

                Dim lBookInfo As CLS_BookInfo
                lBookInfo = New CLS_BookInfo

                With lBookInfo
                    .Description = "EF_" + sClavePHR + "_" + Empresa + "_" + Anio
                    .Name = sCatPHR
                    .IsForModule = True
                End With

                Dim lTemplate As CLS_Template
                lTemplate = New CLS_Template

                With lTemplate
                    .Description = "SubirDatosPHR"
                    .Fields = CLS_SubirDatosPHRbal.GetTemplateFieldCollection
                End With

                lBookStruct = New CLS_BookStructure(AssemblyName, lBookInfo, "Book para la captura: " & sCatPHR, lTemplate)

            Catch ex As Exception
                Dim sMsg As String = String.Format("GetBookStructure: {0}", ex.Message)
                Throw New Exception(sMsg, ex)
            End Try

            Return lBookStruct

        End Function
    End Class

End Namespace
