' Business-layer entry point for the pages (tabs) of a template. The shared GetEntityObject,
' FindBy and Save forward to the data-layer CLS_Template_HDR_Page, so no instance is needed for
' them. Save first checks through FindBy that a page with the same Id and template exists, then
' chooses Update or Insert. The instance members implement IInternalBook, returning constant name,
' description and version values and a four-field layout rebuilt on each call.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook.BusinessLayer.InternalBooks
    Public Class CLS_Template_Header_Page
        Inherits CLS_InternalBook
        Implements IInternalBook

        Const m_BookName As String = "TemplatePages_Sist"
        Const m_BookDescription As String = "Pestañas de Plantillas"

        Const m_Version As String = "3.6.5.3"
        Public Const m_FixedTableName = True

        ''' <summary>
        ''' Shared, so callers need no instance; the result is whatever the data layer returns for
        ''' the Id.
        ''' </summary>
        Public Shared Function GetEntityObject(Id As Integer) As CLS_TemplateHeaderPageInfo
            Return CLS_Template_HDR_Page.GetEntityObject(Id)
        End Function

        ''' <summary>
        ''' Returns the value from Insert or Update, whichever branch runs. Any exception, including
        ''' the one for a Nothing page, is rethrown with the method-name prefix.
        ''' </summary>
        Public Shared Function Save(ByVal Page As CLS_TemplateHeaderPageInfo) As Integer

            Try
                If Page IsNot Nothing Then

                    Dim m_Pages As List(Of CLS_TemplateHeaderPageInfo) = New List(Of CLS_TemplateHeaderPageInfo)
                    Dim m_PageFilter As CLS_TemplateHeaderPageInfo = New CLS_TemplateHeaderPageInfo

                    ' The lookup uses the positive form of the Id. For example, Id -4 with
                    ' TemplateId 2 searches for Id 4 in template 2; on a match Page.Id stays -4,
                    ' and Update receives -4.
                    m_PageFilter.Id = Math.Abs(Page.Id)
                    m_PageFilter.TemplateId = Page.TemplateId
                    m_Pages = CLS_Template_Header_Page.FindBy(m_PageFilter)

                    ' A match keeps the incoming Id; no match forces Id 0, so a page not found
                    ' under its TemplateId is inserted as new. An incoming Id of 0 ends in Insert
                    ' whether or not the lookup finds anything.
                    If m_Pages IsNot Nothing AndAlso m_Pages.Count > 0 Then
                        Page.Id = Page.Id
                    Else
                        'No deberia pasar jamas, pero por si acaso
                        Page.Id = 0
                    End If

                    If Page.Id = 0 Then
                        'CREANDO
                        Return CLS_Template_HDR_Page.Insert(Page)
                    Else
                        'ACTUALIZANDO
                        Return CLS_Template_HDR_Page.Update(Page)
                    End If

                Else
                    ' The handler below catches this exception too, so callers see its text after
                    ' the "CLS_Template_Header_Page.Save: " prefix.
                    Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
                End If
            Catch ex As Exception
                Dim Message As String = String.Format("CLS_Template_Header_Page.Save: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try

        End Function

        ''' <summary>
        ''' The passed object acts as a filter; Save relies on this to check by Id and TemplateId.
        ''' </summary>
        Public Shared Function FindBy(ByVal Page As CLS_TemplateHeaderPageInfo) As List(Of CLS_TemplateHeaderPageInfo)
            Return CLS_Template_HDR_Page.FindBy(Page)
        End Function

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

        ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return m_FixedTableName
            End Get
        End Property

        ''' <summary>
        ''' Four E entries at X 5, with Coord_Y growing by 20 (5, 25, 45, 65) and TabIndex by 4 (0,
        ''' 4, 8, 12); Result is set only once all four have been added.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Dim Result As CLS_Template_Field_Collection = Nothing

            Try

                'SECTION TYPE: E

                Dim m_Result As CLS_Template_Field_Collection = New CLS_Template_Field_Collection
                Dim m_Field As CLS_Template_Fields = New CLS_Template_Fields

                With m_Field

                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Plantilla"
                    .FieldName = "TemplateId"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    ' TemplateId is the only entry whose Length is never set, so it keeps the
                    ' CLS_Template_Fields default.
                    .Letter = "A"
                    .Read_Only = True
                    .SectionType = Template_SectionTypes.E
                    .TabIndex = 0
                End With

                m_Result.Add(m_Field)

                m_Field = New CLS_Template_Fields

                With m_Field

                    .Coord_X = 5
                    .Coord_Y = 25
                    .Description = "Nombre"
                    .FieldName = "PageName"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = Template_SectionTypes.E
                    .TabIndex = 4
                End With

                m_Result.Add(m_Field)

                m_Field = New CLS_Template_Fields

                With m_Field

                    .Coord_X = 5
                    .Coord_Y = 45
                    .Description = "Descripción"
                    .FieldName = "PageDescription"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    .Length = 500
                    .Letter = ""
                    .Read_Only = True
                    .SectionType = Template_SectionTypes.E
                    .TabIndex = 8
                End With

                m_Result.Add(m_Field)

                m_Field = New CLS_Template_Fields

                With m_Field

                    .Coord_X = 5
                    .Coord_Y = 65
                    .Description = "Orden"
                    .FieldName = "PageOrder"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    ' PageOrder is explicitly given Length 0, unlike the two text entries, which
                    ' get 50 and 500.
                    .Length = 0
                    .Letter = "B"
                    .Read_Only = True
                    .SectionType = Template_SectionTypes.E
                    .TabIndex = 12
                End With

                m_Result.Add(m_Field)

                Result = m_Result

            Catch ex As Exception
                ' The original exception is replaced by a new one carrying only this prefixed
                ' message, so its type and stack trace do not reach the caller.
                Dim Message As String = String.Format("CLS_TEMPLATE_HEADER_PAGE.GetTemplateFieldStruct: {0}", ex.Message)
                Console.WriteLine(Message)
                Throw New Exception(Message)
            End Try
            Return Result
        End Function
    End Class
End Namespace
