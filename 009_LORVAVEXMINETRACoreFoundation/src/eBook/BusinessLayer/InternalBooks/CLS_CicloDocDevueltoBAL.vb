' Manages the returned-documents internal book, passing CRUD calls through a
' CLS_CicloDocDevueltoDAL instance; Save and GetEntityObject log failures to the console and
' rethrow them with a method prefix. Beyond CRUD, the class installs the SQL Server trigger
' iCicloDocDevueltoDet_AI in two ways. VerifyDefaultTrigger fills table names into a resource
' script and runs it on ConnectionString, so that must be set first. CreateDefaultTrigger_A
' registers the trigger through CLS_TriggersSQL_BAL. GetTemplateFieldStruct turns a compact
' comma-separated list into the book's section-E and section-D template fields.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook

Namespace eBook.BusinessLayer.InternalBooks
    Public Class CLS_CicloDocDevueltoBAL
        Inherits CLS_InternalBook
        Implements IInternalBook

        Public Const m_BookName As String = "iCicloDocDevuelto"
        ''' <summary>
        ''' Single DAL instance; connection string, CRUD, table names and trigger lookups all go
        ''' through it.
        ''' </summary>
        Dim CicloDocDevueltoDAL As New eBOOK.DataLayer.InternalBooks.CLS_CicloDocDevueltoDAL
        Public Const m_BookDescription As String = "Documentos Devueltos."
        Public Const m_Version As String = "4.4.7.7"
        Public Const m_FixedTableName = True
        Public Property ConnectionString() As String
            Get
                Return CicloDocDevueltoDAL.ConnectionString
            End Get
            Set(ByVal value As String)
                CicloDocDevueltoDAL.ConnectionString = value
            End Set
        End Property
#Region " CRUD "

        ''' <summary>
        ''' Failures are printed to the console and rethrown as a plain Exception whose message
        ''' starts with "CLS_CicloDocDevueltoBAL.GetEntityObject : ", so callers see only the
        ''' message text, not the DAL's exception type.
        ''' </summary>
        Public Function GetEntityObject(ByVal Id As Integer) As EntityObjects.InternalBooks.CLS_CicloDocDevueltoInfo

            Try
                Return CicloDocDevueltoDAL.GetEntityObject(Id)
            Catch ex As Exception
                Dim Message As String = String.Format("CLS_CicloDocDevueltoBAL.GetEntityObject : {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try

        End Function

        ''' <summary>
        ''' A Nothing argument throws inside the Try and is rewrapped as
        ''' "CLS_CicloDocDevueltoBAL.Save: No recibí el parámetro correcto para guardar los datos."
        ''' An Id of 0 inserts and returns the DAL's Insert result; any other Id updates and returns
        ''' that Id.
        ''' </summary>
        Public Function Save(CicloDocDevueltoInfo As EntityObjects.InternalBooks.CLS_CicloDocDevueltoInfo) As Integer

            Dim Resultado As Integer = 0

            Try
                If CicloDocDevueltoInfo Is Nothing = False Then
                    With CicloDocDevueltoInfo
                        If CicloDocDevueltoInfo.Id = 0 Then
                            Resultado = CicloDocDevueltoDAL.Insert(CicloDocDevueltoInfo)
                        Else
                            CicloDocDevueltoDAL.Update(CicloDocDevueltoInfo)
                            Resultado = .Id
                        End If
                    End With
                Else
                    Throw New Exception("No recibí el parámetro correcto para guardar los datos.")
                End If

                Return Resultado
            Catch ex As Exception
                Dim Message As String = String.Format("CLS_CicloDocDevueltoBAL.Save: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
        End Function

        ''' <summary>
        ''' Unlike the other CRUD methods, Delete has no Try block, so DAL exceptions reach the
        ''' caller unchanged.
        ''' </summary>
        Public Function Delete(ByVal Id As Integer) As Integer
            Return CicloDocDevueltoDAL.Delete(Id)
        End Function
#End Region

        ''' <summary>
        ''' Answers whether a trigger with this name is listed in sys.triggers of the database
        ''' behind ConnectionString.
        ''' </summary>
        Private Function VerifyIfTriggerExist(TriggerName As String) As Boolean
            Try
                Dim SQL As New System.Text.StringBuilder
                With SQL
                    ' The name is embedded as a SQL literal: Nothing becomes an empty string and
                    ' each single quote is doubled, so a'b is sent as 'a''b'.
                    .AppendLine(String.Format("If EXISTS(SELECT * FROM sys.triggers WHERE name = '{0}') BEGIN", If(TriggerName, String.Empty).Replace("'", "''")))
                    .AppendLine("	Select 1;")

                    .AppendLine("End Else BEGIN")
                    .AppendLine("	Select 0;")

                    .AppendLine("End")
                End With

                ' The batch always returns one row holding 1 or 0, and the scalar is converted to
                ' Boolean on assignment, so 1 gives True and 0 gives False.
                Dim Resultado As Boolean = PROCNASA.DataAccess.SqlHelper.ExecuteScalar(SQL.ToString, ConnectionString)

                Return Resultado
            Catch ex As Exception
                Throw New Exception(ex.Message)
            End Try
        End Function

        ' Actualiza los Triggers Default de este libro, si es que ya existen:
        Public Sub VerifyDefaultTrigger()


            ' Takes the TRIGGER_iCicloDocDevueltoDet_AI resource script, fills in the real table
            ' names of this and related books, and runs it against the database. Exceptions from
            ' any step are caught below and not rethrown.
            Try

                Dim ScriptTrigger As String = String.Empty

                ' CLS_MAESTRA resolves the physical header and detail table names of other books
                ' by book name, using this object's connection string.
                Dim BookBAL As New eBOOK.DataLayer.CLS_MAESTRA With {.ConnectionString = ConnectionString}

                ' Actualizar el trigger: "iCicloDocDevueltoDet_AI"
                Dim CicloDocDevueltoTableName As String = CicloDocDevueltoDAL.HeaderTableName
                Dim CicloDocDevueltoHijoTableName As String = CicloDocDevueltoDAL.DetailTableName

                ' iFirmaDelDocumento, iHistorialDeFirmas and iFirmasPorLote are other internal
                ' books whose tables the trigger script refers to through placeholders.
                Dim iFirmaDelDocumentoTableName As String = BookBAL.GetHeaderTableName("iFirmaDelDocumento")
                Dim iHistorialDeFirmasTableName As String = BookBAL.GetHeaderTableName("iHistorialDeFirmas")
                Dim iFirmasPorLoteTableName As String = BookBAL.GetHeaderTableName("iFirmasPorLote")
                Dim iFirmasPorLoteTableDetName As String = BookBAL.GetDetailTableName("iFirmasPorLote")

                ScriptTrigger = My.Resources.TRIGGER_iCicloDocDevueltoDet_AI.ToString

                ' Indica si es un CREATE o ALTER ...
                If VerifyIfTriggerExist("iCicloDocDevueltoDet_AI") = True Then ScriptTrigger = ScriptTrigger.Replace("CREATE TRIGGER", "ALTER TRIGGER")

                ' Longer placeholders must be replaced before their prefixes. If
                ' "#CicloDocDevuelto" went first, "#CicloDocDevueltoDET" would become the header
                ' table name followed by "DET"; the same holds for "#iFirmasPorLoteDet" before
                ' "#iFirmasPorLote". The CREATE-to-ALTER switch above lets one script serve
                ' whether or not the trigger already exists.
                ScriptTrigger = ScriptTrigger.Replace("#CicloDocDevueltoDET", CicloDocDevueltoHijoTableName)
                ScriptTrigger = ScriptTrigger.Replace("#CicloDocDevuelto", CicloDocDevueltoTableName)
                ScriptTrigger = ScriptTrigger.Replace("#iFirmaDelDocumento", iFirmaDelDocumentoTableName)
                ScriptTrigger = ScriptTrigger.Replace("#iHistorialDeFirmas", iHistorialDeFirmasTableName)
                ScriptTrigger = ScriptTrigger.Replace("#iFirmasPorLoteDet", iFirmasPorLoteTableDetName)
                ScriptTrigger = ScriptTrigger.Replace("#iFirmasPorLote", iFirmasPorLoteTableName)

                ' The whole script runs as a single non-query batch on this book's connection.
                PROCNASA.DataAccess.SqlHelper.ExecuteNonQuery(ScriptTrigger, ConnectionString)

            Catch ex As Exception

            End Try
        End Sub

        ''' <summary>
        ''' Pass-through to the DAL's DeleteFieldIfExists.
        ''' </summary>
        Public Sub DeleteFieldsIfExists()
            CicloDocDevueltoDAL.DeleteFieldIfExists()
        End Sub

        ' Crear el Trigger por Default:
        Public Function CreateDefaultTrigger_A() As Integer
            ' Result is 0 when the DAL reports the trigger configuration already exists, -1 when
            ' any step throws, and otherwise the Id returned by CLS_TriggersSQL_BAL.Save.
            Dim Resultado As Integer

            Try
                Dim doCreateTrigger As Boolean
                ' When ExistsDefaultTrigger_Config is True the whole block is skipped and
                ' Resultado keeps its default of 0.
                doCreateTrigger = Not CicloDocDevueltoDAL.ExistsDefaultTrigger_Config()
                If doCreateTrigger = True Then

                    Dim TriggersSQL_BAL As New CLS_TriggersSQL_BAL
                    Dim TriggersSQLInfo As New EntityObjects.InternalBooks.CLS_TriggersSQL_Info

                    ' iCicloDocDevueltoDet_AI
                    Dim triggerExists As Boolean
                    ' This flag decides where the script comes from and whether it is pushed to
                    ' the database. When it is False, the packaged resource script is used and
                    ' later applied. When it is True, getTriggerData supplies the script already
                    ' in use and the database is left as is.
                    triggerExists = CicloDocDevueltoDAL.ExistsBookTrigger()

                    With TriggersSQLInfo
                        .Name = "iCicloDocDevueltoDet_AI"
                        .Description = "Trigger para la devolución de firmas."
                        ' Code is derived from Name, giving "Trigger_iCicloDocDevueltoDet_AI".
                        .Code = String.Format("Trigger_{0}", .Name)

                        ' Obtiene el Script del Trigger
                        If triggerExists = False Then
                            .TriggerScript = My.Resources.iCicloDocDevueltoDET_AI.ToString
                        Else
                            .TriggerScript = CicloDocDevueltoDAL.getTriggerData("iCicloDocDevueltoDet_AI")
                        End If

                        ' The trigger is bound to the book's detail table and flagged for inserts
                        ' only: 1 for insert, 0 for update and delete.
                        .BookNameTrigger = CicloDocDevueltoDAL.DetailTableName
                        .IsTriggerInserted = 1
                        .IsTriggerUpdated = 0
                        .IsTriggerDeleted = 0
                    End With

                    Dim Id As Integer = TriggersSQL_BAL.Save(TriggersSQLInfo)

                    ' The saved record is read back by Id before UpdateSQLBDD_Trigger uses it. An
                    ' Id of 0 or less skips both the reload and the database update but is still
                    ' returned.
                    If Id > 0 Then
                        TriggersSQLInfo = TriggersSQL_BAL.GetEntityObjects(Id)

                        ' Comentar este código si no se requiere actualizar la BD para propósitos de Depuración.
                        If triggerExists = False Then
                            TriggersSQL_BAL.UpdateSQLBDD_Trigger(TriggersSQLInfo)
                        End If
                    End If

                    Resultado = Id

                End If

            Catch ex As Exception
                Resultado = -1
            End Try

            Return Resultado

        End Function

        ''' <summary>
        ''' Pass-through to the DAL's ActualizaCampoTriggerScript.
        ''' </summary>
        Public Sub ActualizaCampoTriggerString()
            CicloDocDevueltoDAL.ActualizaCampoTriggerScript()
        End Sub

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

        ReadOnly Property Version As String Implements IInternalBook.Version
            Get
                Return m_Version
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

        '---Tablas Princinpales
        'iCicloDocDevuelto

        Public Function GetTemplateFieldStruct() As BusinessLayer.CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct


            ' Each entry is FieldName,Description,Type,Length,BaseField,Mandatory,Section and is
            ' split on commas below, so no part may contain a comma. The first ten entries are
            ' section E; the four listed under the comment further down are section D.
            Dim TemplateFieldCollection As New List(Of String)
            TemplateFieldCollection.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "CicloId", "CicloId", "Numero", "0", "0", "No", "E"))
            TemplateFieldCollection.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "GrupoFirmanteId", "GrupoFirmanteId", "Numero", "0", "0", "No", "E"))
            TemplateFieldCollection.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "FechaDevolucion", "FechaDevolucion", "Fecha", "0", "0", "No", "E"))
            TemplateFieldCollection.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "Iniciales", "Iniciales", "Texto", "100", "0", "No", "E"))
            TemplateFieldCollection.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "MotivoDevolucion", "MotivoDevolucion", "Texto", "400", "0", "No", "E"))
            TemplateFieldCollection.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "OrdenPasoDestino", "OrdenPasoDestino", "Numero", "0", "0", "No", "E"))
            TemplateFieldCollection.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "OrdenPasoOrigen", "OrdenPasoOrigen", "Numero", "0", "0", "No", "E"))
            TemplateFieldCollection.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "ClaveSerie", "ClaveSerie", "Texto", "100", "0", "No", "E"))
            TemplateFieldCollection.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "FolioSerie", "FolioSerie", "Numero", "0", "0", "No", "E"))
            TemplateFieldCollection.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "DescripcionDevolucion", "DescripcionDevolucion", "Texto", "200", "0", "No", "E"))


            ' Tabla de Campos Base y del Detalle
            TemplateFieldCollection.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "IdDocto", "IdDocto", "Numero", "0", "0", "No", "D"))
            TemplateFieldCollection.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "BookNumId", "BookNumId", "Numero", "0", "0", "No", "D"))
            TemplateFieldCollection.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "Cancelado", "Cancelado", "SINO", "0", "0", "No", "D"))
            TemplateFieldCollection.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "FolioSerieDevuelto", "FolioSerieDevuelto", "Numero", "0", "0", "No", "D"))


            Dim objTemplateFieldColl As New BusinessLayer.CLS_Template_Field_Collection

            ' Y and tab index are advanced before each field is placed. The first field therefore
            ' lands at Y 25 with tab index 5, and the n-th at Y 5+20n with tab index 5n; the
            ' fourteenth and last sits at Y 285, tab index 70.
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
                ' Only the exact text "Si" marks a field mandatory, so every field in this list is
                ' optional.
                objTemplateField.isMandatory = splTemplateField(5) = "Si"
                objTemplateField.FieldName = splTemplateField(0)
                objTemplateField.Description = splTemplateField(1)
                ' A type text outside these six cases leaves FieldType unset; only NUMERO also
                ' clears Letter.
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

                ' "0" means not given, so Length and BaseField keep their defaults; no entry here
                ' supplies a BaseField.
                If splTemplateField(3) <> "0" Then
                    objTemplateField.Length = CInt(splTemplateField(3))
                End If
                If splTemplateField(4) <> "0" Then
                    objTemplateField.BaseField = CType(splTemplateField(4), Integer)
                End If
                ' Width is the length floored at 112: MotivoDevolucion (400) is 400 wide, while
                ' Iniciales (100) and every length-0 field get 112. The length text must parse as
                ' an integer, or CType throws.
                objTemplateField.Width = If(CType(splTemplateField(3), Integer) > 112, CType(splTemplateField(3), Integer), 112)
                objTemplateField.Read_Only = False
                objTemplateField.DefaultValue = ""


                ' Any section letter other than E or D leaves SectionType and ActualizaChecka
                ' unset.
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
