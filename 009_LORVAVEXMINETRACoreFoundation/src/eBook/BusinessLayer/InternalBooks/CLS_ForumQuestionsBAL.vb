' Describes the iQuestions question-and-answer book to code that works through IInternalBook. Its
' rows are reached through a CLS_ForumQuestionDAL created in the constructor. The connection
' string is stored only in that DAL, so GetSimpleHelpTable uses whatever connection was last
' assigned there. GetTemplateFieldStruct builds five mandatory text fields: Topic, Description and
' Subject in section E, and Comments and Author in section D.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks
Namespace eBook.BusinessLayer.InternalBooks
Public Class CLS_ForumQuestionsBAL
    Inherits CLS_InternalBook
    Implements IInternalBook

    Public Const m_BookName As String = "iQuestions"
    Public Const m_BookDescription As String = "Preguntas y Respuestas"
    ''' <summary>
    ''' Created in the constructor. It is the only place the connection string is kept, and the only
    ''' route to the question data.
    ''' </summary>
    Private m_ForumQuestionsDAl As CLS_ForumQuestionDAL
    ''' <summary>
    ''' Private, unlike the book name and description constants, so other code can read it only
    ''' through the Version property.
    ''' </summary>
    Private Const m_Version As String = "4.2.0.2"


    ''' <summary>
    ''' FixedHeaderTable returns True without reading this constant.
    ''' </summary>
    Public Const m_FixedTableName As Boolean = True



    '========== ConnectionString ========== 
    ''' <summary>
    ''' Permite obtener o asignar el valor de connectionString
    ''' </summary>
    ''' <value>Un objeto de tipo String</value>
    ''' <remarks>
    ''' N/A
    ''' </remarks>
    Public Shadows Property ConnectionString() As String
        Get
            ' The accessors dereference the DAL, so they rely on the constructor having created
            ' it. Because the property Shadows the base one, code that holds the object as
            ' CLS_InternalBook gets the base property instead.
            Return m_ForumQuestionsDAl.ConnectionString
        End Get
        Set(ByVal value As String)
            m_ForumQuestionsDAl.ConnectionString = value
        End Set
    End Property

#Region "Constructor "

    ''' <summary>
    ''' Constructor de la clase
    ''' </summary>
    ''' <remarks>
    ''' N/A
    ''' </remarks>
    Public Sub New()
        MyBase.New()
        ' Must run before any use of ConnectionString or GetSimpleHelpTable, both of which go
        ' through this object.
        m_ForumQuestionsDAl = New CLS_ForumQuestionDAL
    End Sub

#End Region


#Region "Operaciones Privadas"
    ''' <summary>
    ''' Obtiene la tabla simple helpTable
    ''' </summary>
    ''' <returns>DataTable</returns>
    ''' <remarks></remarks>
    Public Shadows Function GetSimpleHelpTable() As DataTable
        ' Passes the DAL's table back as is, with no filtering in this layer.
        Return m_ForumQuestionsDAl.GetSimpleHelpTable
    End Function

#End Region


#Region "Interfaz IInternalBook"

    ReadOnly Property BookName() As String Implements IInternalBook.BookName
        Get
            Return m_BookName
        End Get
    End Property

    ReadOnly Property BookDescription() As String Implements IInternalBook.BookDescription
        Get
            Return m_BookDescription
        End Get
    End Property

    ReadOnly Property Version() As String Implements IInternalBook.Version
        Get
            Return m_Version
        End Get
    End Property

    ReadOnly Property FixedHeaderTable() As Boolean Implements IInternalBook.FixedHeaderTable
        Get
            ' Returns True unconditionally, like the other internal books.
            Return True
        End Get
    End Property

    Public Shadows Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
        Dim templatefield As CLS_Template_Fields
        Dim templatefieldcoll As CLS_Template_Field_Collection


        ' A new collection is built on each call, so the returned field list is not shared between
        ' callers.
        templatefieldcoll = New CLS_Template_Field_Collection


        'Topic TEXTO	100	TRUE
        templatefield = New CLS_Template_Fields()
        With templatefield
            ' All five fields use BaseField 0, X 0, TabIndex 0 and Width 112. Only Y, name, length
            ' and section differ.
            .BaseField = 0
            .Coord_X = 0
            ' Rows are stacked 20 units apart: Y is 20, 40, 60, 80 and 100 for the five fields in
            ' order.
            .Coord_Y = 20
            .Description = "Tema"
            .FieldName = "Topic"
            .FieldType = "TEXTO"
            .isMandatory = True
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 0
            .Width = 112

            ' Topic allows 100 characters here, the same limit the iForumTopic book gives its own
            ' Topic field.
            .Length = 100
        End With
        templatefieldcoll.Add(templatefield)
        '----------------------------------------------------------------------

        'Description TEXTO	500	TRUE
        templatefield = New CLS_Template_Fields()
        With templatefield
            .BaseField = 0
            .Coord_X = 0
            .Coord_Y = 40
            .Description = "Descripcion"
            .FieldName = "Description"
            .FieldType = "TEXTO"
            .isMandatory = True
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 0
            .Width = 112

            .Length = 500
        End With
        templatefieldcoll.Add(templatefield)
        '----------------------------------------------------------------------


        'Subject TEXTO	50	TRUE
        templatefield = New CLS_Template_Fields()
        With templatefield
            .BaseField = 0
            .Coord_X = 0
            .Coord_Y = 60
            .Description = "Asunto"
            .FieldName = "Subject"
            .FieldType = "TEXTO"
            .isMandatory = True
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 0
            .Width = 112

            .Length = 50
        End With
        templatefieldcoll.Add(templatefield)
        '----------------------------------------------------------------------

        'Comments TEXTO	500	TRUE
        templatefield = New CLS_Template_Fields()
        With templatefield
            .BaseField = 0
            .Coord_X = 0
            .Coord_Y = 80
            .Description = "Comentarios"
            .FieldName = "Comments"
            .FieldType = "TEXTO"
            .isMandatory = True
            .Letter = ""
            .Read_Only = False
            ' Comments and Author belong to section D, while the first three fields belong to
            ' section E.
            .SectionType = "D"
            .TabIndex = 0
            .Width = 112

            .Length = 500
        End With
        templatefieldcoll.Add(templatefield)
        '----------------------------------------------------------------------

        'Author TEXTO	50	TRUE
        templatefield = New CLS_Template_Fields()
        With templatefield
            .BaseField = 0
            .Coord_X = 0
            .Coord_Y = 100
            .Description = "Autor"
            .FieldName = "Author"
            .FieldType = "TEXTO"
            .isMandatory = True
            .Letter = ""
            .Read_Only = False
            .SectionType = "D"
            .TabIndex = 0
            .Width = 112

            ' Author and Subject have the shortest limit, 50. Description and Comments allow 500.
            .Length = 50
        End With
        templatefieldcoll.Add(templatefield)
        '----------------------------------------------------------------------



        Return templatefieldcoll


    End Function

#End Region

End Class

End Namespace
