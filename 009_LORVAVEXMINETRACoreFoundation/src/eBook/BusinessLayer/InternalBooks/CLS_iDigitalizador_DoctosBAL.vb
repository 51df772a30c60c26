' Business-layer book for files digitized and attached to documents during the signature cycle. It
' owns one CLS_iDigitalizador_DoctosDAL, created in the constructor, and forwards ConnectionString
' to it. Queries, saves, deletes and file reads go through that DAL, except GetEntityObject, which
' reads through a DAL it creates itself. AlterTable_iDigitalizador brings the book's header table
' to having FileSize and FileData columns, using the system connection from [GLOBAL].CONFIG.
' GetTemplateFieldStruct builds nine header fields from comma-separated descriptors, and the
' IInternalBook members return the constants.
Imports System.Text
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer
Imports LORVAVEX.EVRERA


Namespace eBook.BusinessLayer.InternalBooks

    Public Class CLS_iDigitalizador_DoctosBAL : Inherits CLS_InternalBook
        Implements IInternalBook

#Region "Declaraciones"

        Public Const m_BookName As String = "iDigitalizador_Doctos"
        Public Const m_BookDescription As String = "Digitalizador de archivos adjuntos durante el ciclo de firmas."
        Public Const m_Version As String = "4.0.9.5"
        Public Const SubSetName As String = "SubSet-iPasosFlujoDeTrabajo"
        ''' <summary>
        ''' Shared by every data method except GetEntityObject. ConnectionString reads and writes go
        ''' to it.
        ''' </summary>
        Private m_ObjectDAL As CLS_iDigitalizador_DoctosDAL
        ''' <summary>
        ''' FixedHeaderTable returns a literal True instead of reading this constant. Change both
        ''' together.
        ''' </summary>
        Public Const m_FixedTableName As Boolean = True

        Public Sub New()
            Me.m_ObjectDAL = New CLS_iDigitalizador_DoctosDAL
        End Sub

        Public Property ConnectionString As String
            Get
                Return Me.m_ObjectDAL.ConnectionString
            End Get
            Set(ByVal value As String)
                Me.m_ObjectDAL.ConnectionString = value
            End Set
        End Property

#End Region

#Region "Métodos"

        ''' <summary>
        ''' Failures are logged and rethrown as a plain Exception prefixed
        ''' "CLS_iDigitalizador_DoctosBAL.GetEntityObject: ".
        ''' </summary>
        Public Function GetEntityObject(ByVal Id As Integer) As CLS_iDigitalizador_DoctosInfo
            Try
                ' Reads through a new DAL created here, not through m_ObjectDAL. A
                ' ConnectionString set on this object is therefore not handed to this instance.
                Dim dalObjetoInfo As New CLS_iDigitalizador_DoctosDAL
                Return dalObjetoInfo.GetEntityObject(Id)

            Catch ex As Exception
                Dim Msg As String = String.Format("CLS_iDigitalizador_DoctosBAL.GetEntityObject: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Function

        ''' <summary>
        ''' Passes the cycle, document and signer-group ids to the DAL unchanged. There is no Try,
        ''' so DAL errors reach the caller as thrown.
        ''' </summary>
        Public Function GetDigitalDocumentsByDocId(ByVal CicloId As Integer, ByVal DocId As Integer, ByVal GrupoFirmanteId As Integer) As System.Data.DataTable
            Return Me.m_ObjectDAL.GetDigitalDocumentsByDocId(CicloId, DocId, GrupoFirmanteId)
        End Function

        ''' <summary>
        ''' Keyed by BookId where the method above takes CicloId. It is the same direct
        ''' pass-through, with no error wrapping.
        ''' </summary>
        Public Function GetDigitalDocuments69ByDocId(ByVal BookId As Integer, ByVal DocId As Integer, ByVal GrupoFirmanteId As Integer) As System.Data.DataTable
            Return Me.m_ObjectDAL.GetDigitalDocuments69ByDocId(BookId, DocId, GrupoFirmanteId)
        End Function

        ''' <summary>
        ''' Unlike the other books' Save, this one writes the Id returned by the insert back into
        ''' EntityObject. Saving the same object a second time therefore takes the update branch.
        ''' For example, a first save with Id 0 gets 15 back from Insert and sets Id to 15. The next
        ''' save updates record 15 and returns 15.
        ''' </summary>
        Public Function Save(ByVal EntityObject As CLS_iDigitalizador_DoctosInfo) As Integer

            Dim result As Integer = 0

            Try
                ' Se verifica si el objeto no este vacío
                If EntityObject IsNot Nothing Then
                    Dim row As CLS_iDigitalizador_DoctosInfo = EntityObject

                    ' Se salva el documento 
                    If EntityObject.Id = 0 Then
                        result = Me.m_ObjectDAL.Insert(EntityObject)
                        EntityObject.Id = result
                    Else
                        Me.m_ObjectDAL.Update(EntityObject)
                        result = row.Id
                    End If
                    ' Se manda la respuesta
                    Return result
                Else
                    ' This is caught below and rethrown as "CLS_iDigitalizador_DoctosBAL.Save: "
                    ' followed by this text.
                    Throw New Exception("No recibí el parámetro correcto para guardar los datos.")
                End If
            Catch ex As Exception
                Dim Msg As String = String.Format("CLS_iDigitalizador_DoctosBAL.Save: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try

        End Function

        ''' Metodo delete normal
        Public Function Delete(ByVal Id As Integer, ByVal CicloId As Integer, ByVal GrupoFirmanteId As Integer) As Integer
            ' Takes the cycle and signer-group ids along with the record Id, and passes all three
            ' to the DAL. Errors are not wrapped.
            Return Me.m_ObjectDAL.Delete(Id, CicloId, GrupoFirmanteId)
        End Function

        Public Function DeleteByNumDoc(ByVal Id As Integer) As Integer
            ' A separate DAL call from Delete, taking only an Id. Its result and errors pass
            ' through unchanged.
            Return Me.m_ObjectDAL.DeleteByNumDoc(Id)
        End Function

        Public Function GetDocumentFileFromDb(ByVal Folio As Integer) As Byte()
            ' Returns the byte array the DAL gives for this Folio, without wrapping errors.
            Return Me.m_ObjectDAL.GetDocumentFileFromDb(Folio)
        End Function

        Public Function GetDeleteRule(ByVal CicloId As Integer, ByVal GrupoFirmanteId As Integer) As Boolean
            ' Returns the DAL's Boolean for this cycle and signer group. The decision is made
            ' entirely in the DAL.
            Return Me.m_ObjectDAL.GetDeleteRule(CicloId, GrupoFirmanteId)
        End Function

        Public Function DeletedIndicatorByNumDoc(ByVal Id As Integer) As Integer
            ' A different DAL call from DeleteByNumDoc, though it also takes an Id. Its return
            ' value passes straight through.
            Return Me.m_ObjectDAL.DeletedIndicatorByNumDoc(Id)
        End Function

        Public ReadOnly Property BookName As String Implements IInternalBook.BookName
            Get
                Return Me.m_BookName
            End Get
        End Property

        Public ReadOnly Property BookDescription As String Implements IInternalBook.BookDescription
            Get
                Return Me.m_BookDescription
            End Get
        End Property

        Public ReadOnly Property Version As String Implements IInternalBook.Version
            Get
                Return Me.m_Version
            End Get
        End Property

        Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                ' A literal True, independent of m_FixedTableName.
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Builds and runs one T-SQL batch that makes sure the book's header table has a FileSize
        ''' column of type nvarchar(100) and a FileData column of type image. Running it again
        ''' leaves the table the same.
        ''' </summary>
        Public Sub AlterTable_iDigitalizador()

            Try
                Dim cLS_MAESTRA As New DataLayer.CLS_MAESTRA
                ' The real header table name comes from CLS_MAESTRA for this book's name. The
                ' script below puts that name directly into its SQL text.
                Dim tName As String = cLS_MAESTRA.GetHeaderTableName(m_BookName)
                Dim sbScript As New StringBuilder
                ' FileSize is added as nvarchar(100) when INFORMATION_SCHEMA has no such column
                ' for the table. Otherwise it is altered to nvarchar(100). Either way it ends up
                ' as that type.
                sbScript.AppendLine(String.Format("if (not exists(select top 1 data_type from INFORMATION_SCHEMA.COLUMNS where (table_name='{0}')and(column_name='{1}'))) ", tName, "FileSize"))
                sbScript.AppendLine("begin ")
                sbScript.AppendLine(String.Format("     ALTER TABLE {0} ADD {1} nvarchar(100) ", tName, "FileSize"))
                sbScript.AppendLine("end")
                sbScript.AppendLine("else begin ")
                sbScript.AppendLine(String.Format("     ALTER TABLE {0} ALTER COLUMN {1} nvarchar(100) ", tName, "FileSize"))
                sbScript.AppendLine("end")

                ' FileData is only added when it is missing, as an image column. An existing
                ' FileData column is not altered.
                sbScript.AppendLine(String.Format("if (not exists(select top 1 data_type from INFORMATION_SCHEMA.COLUMNS where (table_name='{0}')and(column_name='{1}'))) ", tName, "FileData"))
                sbScript.AppendLine("begin ")
                sbScript.AppendLine(String.Format("     ALTER TABLE {0} ADD {1} image ", tName, "FileData"))
                sbScript.AppendLine("end")

                ' The whole batch runs in one call on the system connection string, not on this
                ' object's ConnectionString.
                CoreFoundation.Common.DataLayer.DataAccess.SQL.SQLDisconectedSchema.ExecuteNonQuery(sbScript.ToString(), [GLOBAL].CONFIG.SystemConnectionString)
            Catch ex As Exception
                Throw ex
            End Try

        End Sub

        ''' <summary>
        ''' These descriptors have six columns (Name, Description, Type, Length, BaseField,
        ''' Section), one fewer than the other books, with no mandatory column. So the section is
        ''' read from index 5. FileSize and FileData are not listed; they come from
        ''' AlterTable_iDigitalizador.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            ' Se crea la Lista de Negocios
            'Campos del Ecabezado
            Dim datosLista As New List(Of String) From {
                {String.Format("{0},{1},{2},{3},{4},{5}", "Descripcion", "Descripcion", "Texto", "400", "0", "E")},
                {String.Format("{0},{1},{2},{3},{4},{5}", "ArchivoDir", "ArchivoDir", "Texto", "400", "0", "E")},
                {String.Format("{0},{1},{2},{3},{4},{5}", "DocId", "DocId", "Numero", "0", "0", "E")},
                {String.Format("{0},{1},{2},{3},{4},{5}", "BookId", "BookId", "Numero", "0", "0", "E")},
                {String.Format("{0},{1},{2},{3},{4},{5}", "FileType", "FileType", "Texto", "112", "0", "E")},
                {String.Format("{0},{1},{2},{3},{4},{5}", "FileName", "FileName", "Texto", "300", "0", "E")},
                {String.Format("{0},{1},{2},{3},{4},{5}", "CicloId", "CicloId", "Numero", "0", "0", "E")},
                {String.Format("{0},{1},{2},{3},{4},{5}", "GrupoFirmanteId", "GrupoFirmanteId", "Numero", "0", "0", "E")},
                {String.Format("{0},{1},{2},{3},{4},{5}", "FileDeleted", "FileDeleted", "SINO", "0", "0", "E")}
        }

            ' Nine fields are laid out 20 units apart with tab steps of 5, and both counters grow
            ' before use. Descripcion gets Y 25 and TabIndex 5; FileDeleted gets Y 185 and
            ' TabIndex 45.
            Dim Estructura As New CLS_Template_Field_Collection
            Dim CoordY As Double = 5
            Dim DifCoordY As Double = 20
            Dim CoordTab As Double = 0
            Dim DifCoordTab As Double = 5
            For Each dato As String In datosLista
                Dim campo As New CLS_Template_Fields
                Dim aux As String() = dato.Split(","c)
                CoordY += DifCoordY
                CoordTab += DifCoordTab
                campo.Coord_X = 5
                campo.Coord_Y = CInt(CoordY)
                campo.TabIndex = CInt(CoordTab)
                campo.Hide = False
                ' Always False here, since the descriptors carry no mandatory flag.
                campo.isMandatory = False
                campo.FieldName = aux(0)
                campo.Description = aux(1)

                'Evaluacion del Tipo de Dato
                Select Case aux(2)
                    ' Maps the descriptor type to FieldType; unlisted texts set nothing. NUMERO
                    ' fields also get an empty Letter.
                    Case "Texto"
                        campo.FieldType = "TEXTO"
                    Case "Clave"
                        campo.FieldType = "CLAVE"
                    Case "Numero"
                        campo.FieldType = "NUMERO"
                        campo.Letter = ""
                    Case "Fecha"
                        campo.FieldType = "FECHA"
                    Case "Archivo"
                        campo.FieldType = "ARCHIVO"
                    Case "SINO"
                        campo.FieldType = "SINO"
                End Select

                'Evaluacion de la longitud del campo
                If aux(3) <> "0" Then campo.Length = CInt(aux(3))


                'Evaluacion del Campo Base de la longitud del campo
                If aux(4) <> "0" Then campo.BaseField = CInt(aux(4))
                ' Width is at least 112, with no upper limit. Descripcion (400) gets 400 and
                ' FileName (300) gets 300. FileType (112) is not greater than 112, so it takes the
                ' 112 fallback, and numeric fields with length 0 also get 112.
                campo.Width = If(CInt(aux(3)) > 112, CInt(aux(3)), 112)
                campo.Read_Only = False
                campo.DefaultValue = ""

                'Se Asigna la seccion del Campo
                If aux(5) = "E" Then
                    ' Every entry is E, so all fields land in the header section. Any code other
                    ' than E or D would leave SectionType unassigned.
                    campo.SectionType = "E"c
                    campo.ActualizaChecka = True
                ElseIf aux(5) = "D" Then
                    campo.SectionType = "D"c
                    campo.ActualizaChecka = True
                End If
                Estructura.Add(campo)
            Next
            ' Fields are returned in list order, which matches their tab order.
            Return Estructura


        End Function

#End Region

    End Class

End Namespace
