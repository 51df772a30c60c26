' Manages the iForumTopic book of forum themes. It reads the topic list through a data-layer class
' that has the same name as this class, and can seed the list with two default topics when it is
' empty. The connection string lives only in that data object. InstallDefaultTopics writes through
' a CLS_BookDataset built from the book name. The template declares one mandatory Topic text
' field, the same column InstallDefaultTopics fills.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks

Namespace eBook.BusinessLayer.InternalBooks
    Public Class CLS_ForumTopic
        Inherits CLS_InternalBook
        Implements IInternalBook

        Public Const m_BookName As String = "iForumTopic"
        Public Const m_BookDescription As String = "Temas de Preguntas y Respuestas"
        ''' <summary>
        ''' The full Global path is required: inside this class, the bare name CLS_ForumTopic would
        ''' resolve to the business class itself, not the data-layer class.
        ''' </summary>
        Private m_ForumTopicDAL As Global.LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks.CLS_ForumTopic
        Private Const m_Version As String = "4.2.0.2"

        Public Const m_FixedTableName As Boolean = True


#Region "Propiedades"
        ' ========== ConnectionString ==========
        ''' <summary>
        ''' Permite obtener o asignar el valor de connectionString
        ''' </summary>
        ''' <value>Un objeto de tipo String</value>
        ''' <remarks>
        ''' N/A
        ''' </remarks>
        Public Shadows Property ConnectionString() As String
            Get
                ' Getter and setter go straight to the data object, so the constructor must have
                ' created it first.
                Return m_ForumTopicDAL.ConnectionString
            End Get
            Set(ByVal value As String)
                m_ForumTopicDAL.ConnectionString = value
            End Set
        End Property
#End Region

#Region "Constructor "

        ''' <summary>
        ''' Constructor de la clase
        ''' </summary>
        ''' <remarks>
        ''' N/A
        ''' </remarks>
        Public Sub New()
            MyBase.New()
            ' Uses the same fully qualified name as the field declaration, for the same reason.
            m_ForumTopicDAL = New Global.LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks.CLS_ForumTopic
        End Sub

#End Region

#Region "Operaciones Privadas"
        ''' <summary>
        ''' Meant to be called once after the book exists. It inserts nothing when topics are
        ''' already present, so calling it again does not duplicate the defaults.
        ''' </summary>
        Public Sub InstallDefaultTopics()

            Dim currentTable As DataTable
            Dim ds As CLS_BookDataset
            Dim currentRow As DataRow

            currentTable = GetSimpleHelpTable()
            ' Seeding happens only when the help table is Nothing or has no rows. For example, a
            ' table with one user-made topic blocks both defaults.
            If currentTable Is Nothing OrElse (currentTable.Rows.Count <= 0) Then
                ' The dataset is opened by book name, iForumTopic. Its HeaderTable is where the
                ' new topic rows go.
                ds = New CLS_BookDataset(BookName)
                If Not ds Is Nothing Then
                    ' If the dataset has no header table, nothing is added and Update is not
                    ' called.
                    If Not ds.HeaderTable Is Nothing Then
                        currentRow = ds.HeaderTable.NewRow
                        currentRow("Topic") = "Temas Generales"
                        ' Each row sets only Topic, the single field the template declares. Any
                        ' other columns are left at their DataTable defaults.
                        ds.HeaderTable.Rows.Add(currentRow)

                        currentRow = ds.HeaderTable.NewRow
                        currentRow("Topic") = "Acerca de Minetra"
                        ds.HeaderTable.Rows.Add(currentRow)
                        ' Both new rows are written in one Update call after they are added, so
                        ' nothing is written until both are in the table.
                        ds.Update()
                    End If
                End If
            End If
        End Sub

        ''' <summary>
        ''' Obtiene la tabla simple helpTable
        ''' </summary>
        ''' <returns>DataTable</returns>
        ''' <remarks></remarks>
        Public Shadows Function GetSimpleHelpTable() As DataTable
            ' InstallDefaultTopics uses this same table to decide whether to seed, so what counts
            ' as empty depends on what the DAL returns.
            Return m_ForumTopicDAL.GetSimpleHelpTable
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


            templatefieldcoll = New CLS_Template_Field_Collection

            'Topic TEXTO	100	TRUE
            templatefield = New CLS_Template_Fields()
            With templatefield
                ' BaseField is 1 here, while the same Topic field in the iQuestions template uses
                ' 0.
                .BaseField = 1
                .Coord_X = 0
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
                ' The 100-character limit matches the Topic field in the iQuestions template.
                .Length = 100
            End With
            templatefieldcoll.Add(templatefield)
            '----------------------------------------------------------------------


            Return templatefieldcoll


        End Function

#End Region

    End Class
End Namespace
