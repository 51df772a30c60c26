' Business-layer facade for the discarded-documents internal book. Every data operation is
' forwarded to one CLS_CicloDocDescartadoDAL instance, so ConnectionString must be set before any
' read, save or delete. The class answers the IInternalBook questions (name, description, version,
' fixed header table) from its constants. It also describes the book's two section-E fields,
' document id and book id, as template fields. CreateDescartado only builds an entity; Save is
' what writes it.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook

Namespace eBook.BusinessLayer.InternalBooks
    Public Class CLS_CicloDocDescartadoBAL
        Inherits CLS_InternalBook
        Implements IInternalBook

        Public Const m_BookName As String = "iCicloDocDescartado"
        Public Const m_BookDescription As String = "Documentos descartados."

        Public Const m_Version As String = "4.4.6.0"

        ''' <summary>
        ''' Single DAL instance owned by this object; the ConnectionString property reads and writes
        ''' straight through to it, so the connection setting lives only there.
        ''' </summary>
        Private m_CLS_CicloDocDescartadoDAL As New eBOOK.DataLayer.InternalBooks.CLS_CicloDocDescartadoDAL
        Public Const m_FixedTableName = True

        Public Property ConnectionString() As String
            Get
                Return m_CLS_CicloDocDescartadoDAL.ConnectionString
            End Get
            Set(ByVal value As String)
                m_CLS_CicloDocDescartadoDAL.ConnectionString = value
            End Set
        End Property

        Public Function GetEntityObject(Row As DataRow) As EntityObjects.InternalBooks.CLS_CicloDocDescartadoInfo
            Return m_CLS_CicloDocDescartadoDAL.GetEntityObject(Row)
        End Function

        Public Function GetEntityObject() As DataTable
            Return m_CLS_CicloDocDescartadoDAL.GetEntityObject()
        End Function

        Public Function GetEntityObject(ByVal Id As Integer) As EntityObjects.InternalBooks.CLS_CicloDocDescartadoInfo
            Return m_CLS_CicloDocDescartadoDAL.GetEntityObject(Id)
        End Function

        ''' <summary>
        ''' Code must be integer text because CInt converts it before the Id lookup: "12" reads Id
        ''' 12, while non-numeric text throws InvalidCastException before the DAL is reached.
        ''' </summary>
        Public Function GetEntityObject(ByVal Code As String) As EntityObjects.InternalBooks.CLS_CicloDocDescartadoInfo
            Return m_CLS_CicloDocDescartadoDAL.GetEntityObject(CInt(Code))
        End Function


        ''' <summary>
        ''' The Id decides insert versus update: an object whose Id is 0 is inserted and the DAL's
        ''' Insert result is returned, while any other Id is updated and that same Id is returned.
        ''' </summary>
        Public Function Save(CicloDocDescartadoInfo As EntityObjects.InternalBooks.CLS_CicloDocDescartadoInfo) As Integer
            If CicloDocDescartadoInfo Is Nothing = False AndAlso CicloDocDescartadoInfo.Id = 0 Then
                Return m_CLS_CicloDocDescartadoDAL.Insert(CicloDocDescartadoInfo)
            Else
                m_CLS_CicloDocDescartadoDAL.Update(CicloDocDescartadoInfo)
                Return CicloDocDescartadoInfo.Id
            End If
        End Function

        Public Function Delete(ByVal Id As Integer) As Integer
            Return m_CLS_CicloDocDescartadoDAL.Delete(Id)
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

        ''' <summary>
        ''' Two section-E fields are built by hand. IdDocumento is base field 1 at (5,5) with tab
        ''' index 5, and BookId is base field 2 at (5,25) with tab index 10; both are mandatory
        ''' numeric fields of length 50.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As BusinessLayer.CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct


            Dim objTemplateFieldColl As New BusinessLayer.CLS_Template_Field_Collection
            Dim objTemplateField As New CLS_Template_Fields
            With objTemplateField
                ' Campos Base ------------------------------------------------------------------------    
                .BaseField = 1 ' Id

                .Coord_X = 5
                .Coord_Y = 5
                .Description = "IdDocumento"
                .FieldName = "IdDocumento"
                .FieldType = "NUMERO"
                .isMandatory = True
                .Letter = ""
                .Length = 50
                .Read_Only = False

                .SectionType = "E"c

                .TabIndex = 5
            End With
            objTemplateFieldColl.Add(objTemplateField)

            ' Aquí se deben de crear todos los Templates Fields de este libro:
            objTemplateField = New CLS_Template_Fields
            ' BookId gets its own CLS_Template_Fields instance, created just above, instead of
            ' re-editing the one already added for IdDocumento.
            With objTemplateField
                ' Campos Base ------------------------------------------------------------------------    
                .BaseField = 2 ' BookId

                .Coord_X = 5
                .Coord_Y = 25
                .Description = "BookId"
                .FieldName = "BookId"
                .FieldType = "NUMERO"
                .isMandatory = True
                .Letter = ""
                .Length = 50
                .Read_Only = False

                .SectionType = "E"c

                .TabIndex = 10
            End With
            objTemplateFieldColl.Add(objTemplateField)


            Return objTemplateFieldColl
        End Function

#End Region
        ''' <summary>
        ''' Builds an unsaved entity carrying only the document and book ids; nothing reaches the
        ''' database until the result is passed to Save, which inserts it when its Id is 0.
        ''' </summary>
        Public Function CreateDescartado(IdDocumento As Integer, BookId As Integer) As EntityObjects.InternalBooks.CLS_CicloDocDescartadoInfo
            Dim obj As New EntityObjects.InternalBooks.CLS_CicloDocDescartadoInfo
            With obj
                .IdDocumento = IdDocumento
                .BookId = BookId
            End With
            Return obj
        End Function
    End Class


End Namespace
