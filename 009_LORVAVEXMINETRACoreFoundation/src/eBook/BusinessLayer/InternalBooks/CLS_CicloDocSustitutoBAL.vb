' Manages the substituted-documents internal book by forwarding each call to one
' CLS_CicloDocSustitutoDAL instance, whose connection string this class exposes and which must be
' set before use. The read methods and Save log failures to the console and rethrow them as a
' plain Exception with a method prefix. Delete and GetProcessHelpTable let exceptions pass through
' untouched. Two queries return documents pending substitution, either as a table or as a single
' row. The IInternalBook members report the book's identity and build its thirteen section-E
' template fields from a comma-separated list.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.EVRERA

Namespace eBook.BusinessLayer.InternalBooks
    Public Class CLS_CicloDocSustitutoBAL
        Inherits CLS_InternalBook
        Implements IInternalBook

        Public Const m_BookName As String = "CicloDocSustituto"
        ''' <summary>
        ''' Single DAL instance that holds the connection string and performs every query and write.
        ''' </summary>
        Dim CicloDocSustitutoDAL As New eBOOK.DataLayer.InternalBooks.CLS_CicloDocSustitutoDAL
        Public Const m_BookDescription As String = "Documentos Sustituidos."
        Public Const m_Version As String = "4.4.7.1"
        Public Const TemplateVersion As String = "4.4.7.1"
        Public Const m_FixedTableName = True
        Public Property ConnectionString() As String
            Get
                Return CicloDocSustitutoDAL.ConnectionString
            End Get
            Set(ByVal value As String)
                CicloDocSustitutoDAL.ConnectionString = value
            End Set
        End Property

#Region " CRUD "

        ''' <summary>
        ''' Failures are printed and rethrown as a plain Exception, so callers see the DAL's message
        ''' under the prefix but not its exception type.
        ''' </summary>
        Public Function GetEntityObject(ByVal Id As Integer) As EntityObjects.InternalBooks.CLS_CicloDocSustitutoInfo

            Try
                Return CicloDocSustitutoDAL.GetEntityObject(Id)
            Catch ex As Exception
                Dim Message As String = String.Format("CLS_CicloDocSustitutoBAL.GetEntityObject : {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try

        End Function
        ''' <summary>
        ''' Looks the record up by document id instead of by its own Id; errors are logged and
        ''' rewrapped the same way as in GetEntityObject.
        ''' </summary>
        Public Function GetEntityObjectByIdDocto(ByVal IdDocto As Integer) As EntityObjects.InternalBooks.CLS_CicloDocSustitutoInfo
            Try
                Return CicloDocSustitutoDAL.GetEntityObjectByIdDocto(IdDocto)
            Catch ex As Exception
                Dim Message As String = String.Format("GetEntityObjectByIdDocto.GetEntityObject : {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try

        End Function

        ''' <summary>
        ''' A Nothing argument throws inside the Try and comes out as
        ''' "CLS_CicloDocSustitutoBAL.Save: No recibí el parámetro correcto para guardar los datos."
        ''' Id 0 inserts and returns the Insert result; any other Id updates and returns that Id.
        ''' </summary>
        Public Function Save(CicloDocSustitutoInfo As EntityObjects.InternalBooks.CLS_CicloDocSustitutoInfo) As Integer

            Dim Resultado As Integer = 0

            Try
                If CicloDocSustitutoInfo Is Nothing = False Then
                    With CicloDocSustitutoInfo
                        If CicloDocSustitutoInfo.Id = 0 Then
                            Resultado = CicloDocSustitutoDAL.Insert(CicloDocSustitutoInfo)
                        Else
                            CicloDocSustitutoDAL.Update(CicloDocSustitutoInfo)
                            Resultado = .Id
                        End If
                    End With
                Else
                    Throw New Exception("No recibí el parámetro correcto para guardar los datos.")
                End If

                Return Resultado
            Catch ex As Exception
                Dim Message As String = String.Format("CLS_CicloDocSustitutoBAL.Save: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
        End Function

        ''' <summary>
        ''' No Try block, so DAL exceptions reach the caller unchanged.
        ''' </summary>
        Public Function Delete(ByVal Id As Integer) As Integer
            Return CicloDocSustitutoDAL.Delete(Id)
        End Function

#End Region
        ''' <summary>
        ''' Passes the filter, book and cycle ids plus the optional Fields text to the DAL query;
        ''' errors come back prefixed with the method name.
        ''' </summary>
        Public Function GetPendientesPorSustituir(FiltroId As Integer, BookId As Integer, CicloId As Integer, Optional Fields As String = "") As DataTable
            Try
                Return CicloDocSustitutoDAL.GetPendientesPorSustituir(FiltroId, BookId, CicloId, Fields)
            Catch ex As Exception
                Dim Message As String = String.Format("CLS_CicloDocSustitutoBAL.GetPendientesPorSustituir : {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
        End Function
        ''' <summary>
        ''' Single-row form of the pending query, keyed by Id and BookId, with the same optional
        ''' Fields text and error wrapping.
        ''' </summary>
        Public Function GetRowDocPorSustituir(Id As Integer, BookId As Integer, Optional Fields As String = "") As DataRow
            Try
                Return CicloDocSustitutoDAL.GetRowDocPorSustituir(Id, BookId, Fields)
            Catch ex As Exception
                Dim Message As String = String.Format("CLS_CicloDocSustitutoBAL.GetRowDocPorSustituir : {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
        End Function


        ''' <summary>
        ''' No Try block here either, so exceptions surface exactly as the DAL throws them.
        ''' </summary>
        Public Function GetProcessHelpTable() As DataTable
            Return CicloDocSustitutoDAL.GetProcessHelpTable()
        End Function
#Region "Implementación de la interfaz 'IInternalBook'"
        ReadOnly Property BookName As String Implements IInternalBook.BookName
            Get
                Return m_BookName
            End Get
        End Property

        ReadOnly Property BookDescription As String Implements IInternalBook.BookDescription
            Get
                Return m_BookDescription
            End Get
        End Property

        ''' <summary>
        ''' Reports TemplateVersion, not m_Version. Both currently hold the same text, so changing
        ''' only m_Version does not change what the interface reports.
        ''' </summary>
        ReadOnly Property Version As String Implements IInternalBook.Version
            Get
                Return TemplateVersion
            End Get
        End Property

        ''' <summary>
        ''' Returns the literal True rather than reading m_FixedTableName.
        ''' </summary>
        ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return True
            End Get
        End Property

        Public Function GetTemplateFieldStruct() As BusinessLayer.CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            ' Each entry is FieldName,Description,Type,Length,BaseField,Mandatory,Section and is
            ' split on commas below. Every entry here is section E, optional and without a base
            ' field.
            Dim TemplateFieldCollection As New List(Of String)
            TemplateFieldCollection.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "BookId", "BookId", "Numero", "0", "0", "No", "E"))
            TemplateFieldCollection.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "IdCiclo", "IdCiclo", "Numero", "0", "0", "No", "E"))
            TemplateFieldCollection.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "GrupoFirmanteIdSolicitud", "GrupoFirmanteIdSolicitud", "Numero", "0", "0", "No", "E"))
            TemplateFieldCollection.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "InicialesSolicitante", "InicialesSolicitante", "Texto", "200", "0", "No", "E"))
            TemplateFieldCollection.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "IdDoctoSustituido", "IdDoctoSustituido", "Numero", "0", "0", "No", "E"))
            TemplateFieldCollection.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "MotivoSustitucion", "MotivoSustitucion", "Texto", "400", "0", "No", "E"))
            TemplateFieldCollection.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "OrdenPasoOrigenSustitucion", "OrdenPasoOrigenSustitucion", "Numero", "0", "0", "No", "E"))
            TemplateFieldCollection.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "GrupoFirmanteIdSustituyo", "GrupoFirmanteIdSustituyo", "Numero", "0", "0", "No", "E"))
            TemplateFieldCollection.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "InicialesSustituyo", "InicialesSustituyo", "Texto", "200", "0", "No", "E"))
            TemplateFieldCollection.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "IdDoctoSustituto", "IdDoctoSustituto", "Numero", "0", "0", "No", "E"))
            TemplateFieldCollection.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "FechaSustitucion", "FechaSustitucion", "Fecha", "0", "0", "No", "E"))
            TemplateFieldCollection.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "DescartaDoctoSustituido", "DescartaDoctoSustituido", "SINO", "0", "0", "No", "E"))
            TemplateFieldCollection.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "Sustituido", "Sustituido", "SINO", "0", "0", "No", "E"))

            Dim objTemplateFieldColl As New BusinessLayer.CLS_Template_Field_Collection

            ' The layout moves down before each field is placed, so the first field is at Y 25
            ' with tab index 5 and the thirteenth at Y 265 with tab index 65.
            Dim column_Y As Double = 5
            Dim column_Y_increment As Double = 20

            Dim tabIndex As Double = 0
            Dim tabIndex_incremnt As Double = 5

            For Each strTemplateField As String In TemplateFieldCollection

                Dim objTemplateField As New CLS_Template_Fields
                Dim splTemplateField() As String = strTemplateField.Split(","c)

                column_Y += column_Y_increment
                tabIndex += tabIndex_incremnt

                objTemplateField.Coord_X = 5
                objTemplateField.Coord_Y = CInt(column_Y)

                objTemplateField.TabIndex = CInt(tabIndex)

                objTemplateField.Hide = False
                objTemplateField.isMandatory = splTemplateField(5) = "Si"
                objTemplateField.FieldName = splTemplateField(0)
                objTemplateField.Description = splTemplateField(1)
                ' Type texts outside these six cases leave FieldType unset; NUMERO also clears
                ' Letter.
                Select Case splTemplateField(2)
                    Case "Texto"
                        objTemplateField.FieldType = "TEXTO"
                    Case "Clave"
                        objTemplateField.FieldType = "CLAVE"
                    Case "Numero"
                        objTemplateField.FieldType = "NUMERO"
                        objTemplateField.Letter = ""
                    Case "Fecha"
                        objTemplateField.FieldType = "FECHA"
                    Case "Archivo"
                        objTemplateField.FieldType = "ARCHIVO"
                    Case "SINO"
                        objTemplateField.FieldType = "SINO"
                End Select

                If splTemplateField(3) <> "0" Then
                    objTemplateField.Length = CInt(splTemplateField(3))
                End If
                If splTemplateField(4) <> "0" Then
                    objTemplateField.BaseField = CType(splTemplateField(4), Integer)
                End If
                ' Width is the length floored at 112: MotivoSustitucion is 400 wide, the two
                ' initials fields 200, and the numeric, date and SINO fields 112.
                objTemplateField.Width = If(CType(splTemplateField(3), Integer) > 112, CType(splTemplateField(3), Integer), 112)
                objTemplateField.Read_Only = False
                objTemplateField.DefaultValue = ""

                ' A section letter other than E or D leaves SectionType and ActualizaChecka unset.
                If splTemplateField(6) = "E" Then
                    objTemplateField.SectionType = "E"c
                    objTemplateField.ActualizaChecka = True
                ElseIf splTemplateField(6) = "D" Then
                    objTemplateField.SectionType = "D"c
                    objTemplateField.ActualizaChecka = True
                End If

                objTemplateFieldColl.Add(objTemplateField)

            Next


            Return objTemplateFieldColl
        End Function

#End Region

    End Class
End Namespace
