' Makes sure nine PHR capture books exist for one company: info types R, P and H for the current,
' next and previous year. It reads the SubirDatosPHR book to get its template id, has
' CLS_BookDatosPHRbal build each structure, and passes each one to CLS_Book.VerifyBookStruct with
' True. When that book is not found, nothing is done.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects


Namespace eBook.BusinessLayer.DefaultBooks
    Public Class CLS_sinfEF_BAL

        '***********************************************************************
        '**   CLS_sinfEF_BAL.Create_sinfEF_BooksPHR
        '***********************************************************************
        '** Descripción: Este metodo crea unicamente la trinca de Books de la PlantillaOrigen PHR
        '**              si es que ya no exiten
        '***********************************************************************
        Public Sub Create_sinfEF_BooksPHR(ClaveEmpresa As String)

            Dim sAssemblyName As String = "SINF"

            Try

                Dim balDatosPHR As New CLS_BookDatosPHRbal
                Dim bkSINF As New CLS_Book
                Dim bookStruct As New CLS_BookStructure

                Dim bookname As String = "SubirDatosPHR"

                Dim bookInfo As CLS_BookInfo
                ' The template id of this existing book becomes the common template id in every
                ' key built below.
                bookInfo = New CLS_Book().GetBook(bookname)
                If bookInfo IsNot Nothing Then

                    Dim idPHR As Integer = bookInfo.TemplateId

                    ' The Integer id and year are converted to the String parameters. Run in 2025,
                    ' this call yields a key made of the id, "R   ", the company and "25".
                    bookStruct = balDatosPHR.GetBookStructure(sAssemblyName, idPHR, "R", ClaveEmpresa, Now.Year)
                    bkSINF.VerifyBookStruct(bookStruct, True)


                    bookStruct = balDatosPHR.GetBookStructure(sAssemblyName, idPHR, "P", ClaveEmpresa, Now.Year)
                    bkSINF.VerifyBookStruct(bookStruct, True)

                    bookStruct = balDatosPHR.GetBookStructure(sAssemblyName, idPHR, "H", ClaveEmpresa, Now.Year)
                    bkSINF.VerifyBookStruct(bookStruct, True)


                    ' Next year: Now.Year + 1, so 2025 becomes 2026 and the key ends in 26.
                    bookStruct = balDatosPHR.GetBookStructure(sAssemblyName, idPHR, "R", ClaveEmpresa, Now.Year + 1)
                    bkSINF.VerifyBookStruct(bookStruct, True)

                    bookStruct = balDatosPHR.GetBookStructure(sAssemblyName, idPHR, "P", ClaveEmpresa, Now.Year + 1)
                    bkSINF.VerifyBookStruct(bookStruct, True)

                    bookStruct = balDatosPHR.GetBookStructure(sAssemblyName, idPHR, "H", ClaveEmpresa, Now.Year + 1)
                    bkSINF.VerifyBookStruct(bookStruct, True)


                    ' Previous year, giving keys that end in 24 when run in 2025.
                    bookStruct = balDatosPHR.GetBookStructure(sAssemblyName, idPHR, "R", ClaveEmpresa, Now.Year - 1)
                    bkSINF.VerifyBookStruct(bookStruct, True)

                    bookStruct = balDatosPHR.GetBookStructure(sAssemblyName, idPHR, "P", ClaveEmpresa, Now.Year - 1)
                    bkSINF.VerifyBookStruct(bookStruct, True)

                    bookStruct = balDatosPHR.GetBookStructure(sAssemblyName, idPHR, "H", ClaveEmpresa, Now.Year - 1)
                    bkSINF.VerifyBookStruct(bookStruct, True)


                End If


            Catch ex As Exception
                ' Any failure skips the remaining books, is written to the console, and is
                ' rethrown as a new exception that holds only the message text.
                Dim sMsg As String = String.Format("CLS_ChkSINFbal.CrearTripletaBooksPHR: {0}", ex.Message)
                Console.WriteLine(sMsg)
                Throw New Exception(sMsg)
            End Try

        End Sub

    End Class
End Namespace
