' Describes and serves an internal book that stores scheduler configurations. It builds the book's
' template of 54 header fields, and it passes reads, saves and deletes of configuration records to
' one data-layer object. It also assembles everything a scheduler view needs. That data-layer
' object is created in the constructor and used by every data method, along with its connection
' string. LoadData is the main path: it reports progress through a background callback and
' resolves the date range. It loads resource statuses before resources so statuses can be joined
' onto resource rows, and resources before appointments so their ids can filter appointments. It
' then widens the range to fit the loaded appointments and hands back one result object.
Imports System.Data.SqlClient
Imports System.Text

Imports LORVAVEX.MINETRA.CoreFoundation.eBook
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA.BackgroundTask

Namespace eBOOK.BusinessLayer.InternalBooks
''' <summary>Clase CLS_eSchedulesConfig_BAL</summary>
Public Class CLS_eSchedulesConfig_BAL
    Inherits CLS_InternalBook
    Implements IInternalBook

#Region "Attributes & Properties"

    ''' <summary>
    ''' Public, unlike the other constants. It serves as the book name, the template description and
    ''' the suffix of the title built in GetBookStructure.
    ''' </summary>
    Public Const m_BookName As String = "eSchedulesConfig"
    ''' <summary>
    ''' Reported through BookDescription and copied into the book info by GetBookStructure.
    ''' </summary>
    Private Const m_BookDescription As String = "Configuración de control de calendarios"
    ''' <summary>
    ''' Read through the Version property, which GetBookStructure copies into the template.
    ''' </summary>
    Private Const m_Version As String = "1.0.0.1"
    ''' <summary>
    ''' Exposed through FixedHeaderTable; being a constant, every instance reports True.
    ''' </summary>
    Private Const m_FixedHeaderTable As Boolean = True

    ''' <summary>
    ''' Single data-layer object created in the constructor. Every data method here and the
    ''' ConnectionString property go through it, so state set on it, such as the connection string,
    ''' is shared by all of them.
    ''' </summary>
    Protected m_eSchedulesConfig_DAL As CLS_eSchedulesConfig_DAL

    ''' <summary>
    ''' Pass-through to the data layer: the value is read from and written to the data-layer object
    ''' directly, with no copy kept here. Setting it therefore affects every later data call made by
    ''' this instance.
    ''' </summary>
    Public Property ConnectionString() As String
        Get
            Return m_eSchedulesConfig_DAL.ConnectionString
        End Get
        Set(ByVal value As String)
            m_eSchedulesConfig_DAL.ConnectionString = value
        End Set
    End Property

    'Libro Interno
    Public ReadOnly Property BookName() As String _
       Implements IInternalBook.BookName
        Get
            ' Returns the same constant GetBookStructure uses, so the interface name and the built
            ' structure agree.
            Return m_BookName
        End Get
    End Property

    Public ReadOnly Property BookDescription() As String _
      Implements IInternalBook.BookDescription
        Get
            Return m_BookDescription
        End Get
    End Property

    Public ReadOnly Property Version() As String _
        Implements IInternalBook.Version
        Get
            Return m_Version
        End Get
    End Property

    Public ReadOnly Property FixedHeaderTable As Boolean _
        Implements IInternalBook.FixedHeaderTable
        Get
            Return m_FixedHeaderTable
        End Get
    End Property

#End Region 'Attributes

#Region "Constructors"

    ''' <summary>
    ''' Creates the data-layer object before any other member can run, so ConnectionString and every
    ''' data method can be used right after construction.
    ''' </summary>
    Public Sub New()
        m_eSchedulesConfig_DAL = New DataLayer.InternalBooks.CLS_eSchedulesConfig_DAL
    End Sub

#End Region 'Constructors

#Region "Methods"

    ''' <summary>
    ''' Builds the full description of the book for the given assembly: the book info (name,
    ''' description, editable status), the title text, and a template whose version and field list
    ''' come from Version and GetTemplateFieldStruct. Any failure is written to the console and
    ''' raised again as a new exception whose message starts with the method name.
    ''' </summary>
    Public Function GetBookStructure(ByVal AssemblyName As String) As CLS_BookStructure
        Try
            ' Title text passed to the structure; with the current constant it reads "Book
            ' eSchedulesConfig".
            Dim BookNameStr As String = String.Format("Book {0}", m_BookName)

            Dim objBookInfo As New CLS_BookInfo
            With objBookInfo
                .Name = m_BookName
                .Description = m_BookDescription
                ' The book is always marked editable; no branch sets another status.
                .Status = CLS_BookInfo.eStatus.Editable
            End With

            Dim objTemplate As New CLS_Template
            With objTemplate
                .Version = Version
                .Description = m_BookName
                ' The field list is rebuilt on each call, so each structure gets its own
                ' collection.
                .Fields = GetTemplateFieldStruct()
            End With

            Return New CLS_BookStructure(AssemblyName, objBookInfo, BookNameStr, objTemplate)
        Catch ex As Exception
            ' Only the message text is carried into the new exception, behind a prefix naming this
            ' method, e.g. "GetBookStructure: " followed by the original message.
            Dim strError As String = String.Format("GetBookStructure: {0}", ex.Message)
            Console.WriteLine(strError)
            Throw New Exception(strError)
        End Try
    End Function

    ''' <summary>
    ''' Builds the 54 header fields of the template in a fixed order. Each field after the first is
    ''' placed relative to the last item already in the collection: same X, Y lower by 21 and
    ''' TabIndex higher by 4. The order of the Add calls therefore sets both the vertical stacking
    ''' and the tab order, and inserting a field in the middle shifts every field after it.
    ''' </summary>
    Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection _
        Implements IInternalBook.GetTemplateFieldStruct
        Dim objTemplate_Field_Collection As New CLS_Template_Field_Collection

        ' The first field anchors the layout. It is the only one with literal coordinates, and its
        ' TabIndex is not set here, so whatever value the field class starts with becomes the base
        ' for all later tab indexes.
        Dim objImportFields As New CLS_Template_Fields
        With objImportFields
            .Description = "Code"
            ' Every field in this method uses section type "E" and width 112.
            .SectionType = "E"c
            .FieldType = "CLAVE"
            .FieldName = "Code"
            ' Every later field copies this X of 5, so all 54 fields form a single column.
            .Coord_X = 5
            .Coord_Y = 5
            .Width = 112
        End With
        ' Must be added before the next field is built, because the next field reads its position
        ' from the last item in the collection.
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "Name"
            .SectionType = "E"c
            .FieldType = "TEXTO"
            ' Text fields here get length 50; only FlyoutHtmlText, at the end, gets 5000.
            .Length = 50
            .FieldName = "Name"
            ' Relative tab order: each field adds 4 to the previous one. If the first field's
            ' TabIndex is 0, Name gets 4, Description gets 8, and the last of the 54 fields gets
            ' 212.
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            ' Rows are 21 units apart: Code at Y 5, Name at 26, Description at 47, StartDate at
            ' 68. The last field ends up at 5 + 53 × 21 = 1118.
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "Description"
            .SectionType = "E"c
            .FieldType = "TEXTO"
            .Length = 50
            .FieldName = "Description"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "StartDate"
            .SectionType = "E"c
            .FieldType = "FECHA"
            .FieldName = "StartDate"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "EndDate"
            .SectionType = "E"c
            .FieldType = "FECHA"
            .FieldName = "EndDate"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "StartDateBookName"
            .SectionType = "E"c
            .FieldType = "TEXTO"
            .Length = 50
            .FieldName = "StartDateBookName"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "StartDateFieldName"
            .SectionType = "E"c
            .FieldType = "TEXTO"
            .Length = 50
            .FieldName = "StartDateFieldName"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "EndDateBookName"
            .SectionType = "E"c
            .FieldType = "TEXTO"
            .Length = 50
            .FieldName = "EndDateBookName"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "EndDateFieldName"
            .SectionType = "E"c
            .FieldType = "TEXTO"
            .Length = 50
            .FieldName = "EndDateFieldName"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "EndDateIntervalType"
            .SectionType = "E"c
            .FieldType = "NUMERO"
            ' Each NUMERO field gets its own Letter, assigned A through J in the order the fields
            ' are added, from EndDateIntervalType (A) up to ResFilterId (J). No two share a
            ' letter, and fields of other types get none.
            .Letter = "A"
            .FieldName = "EndDateIntervalType"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "EndDateIntervalValue"
            .SectionType = "E"c
            .FieldType = "NUMERO"
            .Letter = "B"
            .FieldName = "EndDateIntervalValue"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "OutOfInterval"
            .SectionType = "E"c
            .FieldType = "SINO"
            .FieldName = "OutOfInterval"
            ' The only field here with a default value; the other SINO fields, StartDateExclude
            ' and EndDateExclude, have none set.
            .DefaultValue = "False"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "StartDateIntervalType"
            .SectionType = "E"c
            .FieldType = "NUMERO"
            .Letter = "C"
            .FieldName = "StartDateIntervalType"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "StartDateIntervalValue"
            .SectionType = "E"c
            .FieldType = "NUMERO"
            .Letter = "D"
            .FieldName = "StartDateIntervalValue"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "StartDateType"
            .SectionType = "E"c
            .FieldType = "NUMERO"
            .Letter = "E"
            .FieldName = "StartDateType"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "EndDateType"
            .SectionType = "E"c
            .FieldType = "NUMERO"
            .Letter = "F"
            .FieldName = "EndDateType"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "StartDateExclude"
            .SectionType = "E"c
            .FieldType = "SINO"
            .FieldName = "StartDateExclude"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "EndDateExclude"
            .SectionType = "E"c
            .FieldType = "SINO"
            .FieldName = "EndDateExclude"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "StartDateTimeOfDay"
            .SectionType = "E"c
            .FieldType = "TEXTO"
            .Length = 50
            .FieldName = "AptStartDateTimeOfDay"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "EndDateTimeOfDay"
            .SectionType = "E"c
            .FieldType = "TEXTO"
            .Length = 50
            .FieldName = "StartDateTimeOfDay"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "StartDateId"
            .SectionType = "E"c
            .FieldType = "NUMERO"
            .FieldName = "StartDateId"
            .Letter = "G"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "EndDateId"
            .SectionType = "E"c
            .FieldType = "NUMERO"
            .FieldName = "EndDateId"
            .Letter = "H"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "AptFilterId"
            .SectionType = "E"c
            .FieldType = "NUMERO"
            .Letter = "I"
            .FieldName = "AptFilterId"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "ResFilterId"
            .SectionType = "E"c
            .FieldType = "NUMERO"
            .Letter = "J"
            .FieldName = "ResFilterId"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        ' From here on, the field names form groups by prefix (Apt, AptSta, AptLbl, Res, ResSta).
        ' Each group is added contiguously, so its fields sit next to each other in both position
        ' and tab order.
        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "AptDataSource"
            .SectionType = "E"c
            .FieldType = "TEXTO"
            .Length = 50
            .FieldName = "AptDataSource"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "AptId"
            .SectionType = "E"c
            .FieldType = "TEXTO"
            .Length = 50
            .FieldName = "AptId"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "AptSubject"
            .SectionType = "E"c
            .FieldType = "TEXTO"
            .Length = 50
            .FieldName = "AptSubject"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "AptDescription"
            .SectionType = "E"c
            .FieldType = "TEXTO"
            .Length = 50
            .FieldName = "AptDescription"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "AptEnd"
            .SectionType = "E"c
            .FieldType = "TEXTO"
            .Length = 50
            .FieldName = "AptEnd"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "AptStart"
            .SectionType = "E"c
            .FieldType = "TEXTO"
            .Length = 50
            .FieldName = "AptStart"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "AptAllDay"
            .SectionType = "E"c
            .FieldType = "TEXTO"
            .Length = 50
            .FieldName = "AptAllDay"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "AptLabel"
            .SectionType = "E"c
            .FieldType = "TEXTO"
            .Length = 50
            .FieldName = "AptLabel"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "AptStatus"
            .SectionType = "E"c
            .FieldType = "TEXTO"
            .Length = 50
            .FieldName = "AptStatus"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "AptLocation"
            .SectionType = "E"c
            .FieldType = "TEXTO"
            .Length = 50
            .FieldName = "AptLocation"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "AptResourceId"
            .SectionType = "E"c
            .FieldType = "TEXTO"
            .Length = 50
            .FieldName = "AptResourceId"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "AptStaDataSource"
            .SectionType = "E"c
            .FieldType = "TEXTO"
            .Length = 50
            .FieldName = "AptStaDataSource"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "AptStaId"
            .SectionType = "E"c
            .FieldType = "TEXTO"
            .Length = 50
            .FieldName = "AptStaId"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "AptStaDisplayName"
            .SectionType = "E"c
            .FieldType = "TEXTO"
            .Length = 50
            .FieldName = "AptStaDisplayName"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "AptStaColor"
            .SectionType = "E"c
            .FieldType = "TEXTO"
            .Length = 50
            .FieldName = "AptStaColor"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "AptLblDataSource"
            .SectionType = "E"c
            .FieldType = "TEXTO"
            .Length = 50
            .FieldName = "AptLblDataSource"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "AptLblId"
            .SectionType = "E"c
            .FieldType = "TEXTO"
            .Length = 50
            .FieldName = "AptLblId"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "AptLblDisplayName"
            .SectionType = "E"c
            .FieldType = "TEXTO"
            .Length = 50
            .FieldName = "AptLblDisplayName"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "AptLblColor"
            .SectionType = "E"c
            .FieldType = "TEXTO"
            .Length = 50
            .FieldName = "AptLblColor"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "ResDataSource"
            .SectionType = "E"c
            .FieldType = "TEXTO"
            .Length = 50
            .FieldName = "ResDataSource"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "ResId"
            .SectionType = "E"c
            .FieldType = "TEXTO"
            .Length = 50
            .FieldName = "ResId"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "ResDisplayName"
            .SectionType = "E"c
            .FieldType = "TEXTO"
            .Length = 50
            .FieldName = "ResDisplayName"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "ResParentId"
            .SectionType = "E"c
            .FieldType = "TEXTO"
            .Length = 50
            .FieldName = "ResParentId"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "ResStatusId"
            .SectionType = "E"c
            .FieldType = "TEXTO"
            .Length = 50
            .FieldName = "ResStatusId"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "ResStaDataSource"
            .SectionType = "E"c
            .FieldType = "TEXTO"
            .Length = 50
            .FieldName = "ResStaDataSource"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "ResStaId"
            .SectionType = "E"c
            .FieldType = "TEXTO"
            .Length = 50
            .FieldName = "ResStaId"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "ResStaDisplayName"
            .SectionType = "E"c
            .FieldType = "TEXTO"
            .Length = 50
            .FieldName = "ResStaDisplayName"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "ResStaColor"
            .SectionType = "E"c
            .FieldType = "TEXTO"
            .Length = 50
            .FieldName = "ResStaColor"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "ResStaImage"
            .SectionType = "E"c
            .FieldType = "TEXTO"
            .Length = 50
            .FieldName = "ResStaImage"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        objImportFields = New CLS_Template_Fields
        With objImportFields
            .Description = "FlyoutHtmlText"
            .SectionType = "E"c
            .FieldType = "TEXTO"
            ' The one long text field: 5000 characters, against 50 for every other TEXTO field.
            .Length = 5000
            .FieldName = "FlyoutHtmlText"
            .TabIndex = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).TabIndex + 4
            .Coord_X = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_X
            .Coord_Y = objTemplate_Field_Collection(objTemplate_Field_Collection.Count - 1).Coord_Y + 21
            .Width = 112
        End With
        objTemplate_Field_Collection.Add(objImportFields)

        ' A new collection is returned on every call, so changes a caller makes do not reach later
        ' calls.
        Return objTemplate_Field_Collection
    End Function

    ''' <summary>
    ''' Reads one configuration by id from the data layer. A failure is raised again with a
    ''' "GetEntityObject: " prefix, carrying only the message.
    ''' </summary>
    Public Function GetEntityObject(ByVal Id As Integer) As CLS_eSchedulesConfig_Info
        Try
            Return m_eSchedulesConfig_DAL.GetEntityObject(Id)
        Catch ex As Exception
            Throw New Exception(String.Format("GetEntityObject: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Chooses insert or update by the id. A new record returns the data layer's Insert result; an
    ''' updated record returns its existing id, or 0 when the update changed nothing.
    ''' </summary>
    Public Function Save(ByVal EntityObject As CLS_eSchedulesConfig_Info) As Integer
        Try
            If EntityObject IsNot Nothing Then
                With EntityObject
                    ' Id 0 marks a new record; any other value, negative ones included, takes the
                    ' update path.
                    If .Id = 0 Then
                        Return m_eSchedulesConfig_DAL.Insert(EntityObject)
                    Else
                        Dim cant As Integer = m_eSchedulesConfig_DAL.Update(EntityObject)
                        ' Example: saving Id 12 returns 12 if the update touched at least one row,
                        ' and 0 if it touched none.
                        Return If(cant > 0, .Id, 0)
                    End If
                End With
            Else
                Throw New Exception("No recibí el parámetro correcto para guardar los datos.")
            End If
        Catch ex As Exception
            ' Every failure leaves with its message prefixed by "Save: ". That covers the null
            ' check above, which the method's own Catch rewraps, and errors from Insert or Update.
            Throw New Exception(String.Format("Save: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' Deletes one configuration by id.
    ''' </summary>
    Public Function Delete(ByVal Id As Integer) As Integer
        Try
            Return m_eSchedulesConfig_DAL.Delete(Id)
        Catch ex As Exception
            ' A failure is rewrapped with the method name in front of the message. Otherwise the
            ' result of the data layer is returned.
            Throw New Exception(String.Format("Delete: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' This and the following data calls have no Try block, unlike the methods above. Data-layer
    ''' exceptions reach the caller with their original type and message.
    ''' </summary>
    Public Function GetSimpleHelpTable() As System.Data.DataTable
        Return m_eSchedulesConfig_DAL.GetSimpleHelpTable
    End Function

    ''' <summary>
    ''' Returns the data layer's id for a code; Exists reads the same call.
    ''' </summary>
    Public Function GetId(ByVal Code As String) As Integer
        Return m_eSchedulesConfig_DAL.GetId(Code)
    End Function

    Public Function Exists(ByVal Code As String) As Boolean
        Dim rtn As Integer = m_eSchedulesConfig_DAL.GetId(Code)
        ' True only when the id found is greater than 0: a result of 0 or any negative value
        ' counts as not found.
        Return If(rtn > 0, True, False)
    End Function

    ''' <summary>
    ''' Passes the configuration and a filter string straight to the data layer. LoadData builds
    ''' that filter from resource ids and the caller's extra filter.
    ''' </summary>
    Public Function GetAppointments(ByVal SchedulesConfigInfo As CLS_eSchedulesConfig_Info, ByVal Filter As String) As DataTable
        Return m_eSchedulesConfig_DAL.GetAppointments(SchedulesConfigInfo, Filter)
    End Function

    Public Function GetResources(ByVal SchedulesConfigInfo As CLS_eSchedulesConfig_Info, ByVal Filter As String) As DataTable
        Return m_eSchedulesConfig_DAL.GetResources(SchedulesConfigInfo, Filter)
    End Function

    Public Function GetAppointmentStatuses(ByVal SchedulesConfigInfo As CLS_eSchedulesConfig_Info) As DataTable
        Return m_eSchedulesConfig_DAL.GetAppointmentStatuses(SchedulesConfigInfo)
    End Function

    Public Function GetAppointmentLabels(ByVal SchedulesConfigInfo As CLS_eSchedulesConfig_Info) As DataTable
        Return m_eSchedulesConfig_DAL.GetAppointmentLabels(SchedulesConfigInfo)
    End Function

    ''' <summary>
    ''' Declared without a return type, so it returns Object. LoadData assigns the result to the
    ''' result object's resource status table.
    ''' </summary>
    Public Function GetResourceStatuses(ByVal SchedulesConfigInfo As CLS_eSchedulesConfig_Info)
        Return m_eSchedulesConfig_DAL.GetResourceStatuses(SchedulesConfigInfo)
    End Function

    ''' <summary>
    ''' Resolves the start of the display range from a base date and the start rule. LoadData passes
    ''' today's date as the base.
    ''' </summary>
    Public Function GetStartDate(ByVal BaseDate As Date, ByVal StartDateInfo As CLS_eSchedulesConfig_Info.CLS_StartDate_Info) As Date
        Return m_eSchedulesConfig_DAL.GetStartDate(BaseDate, StartDateInfo)
    End Function

    ''' <summary>
    ''' LoadData passes the already computed start date as the base, so the end is derived from the
    ''' start rather than from today.
    ''' </summary>
    Public Function GetEndDate(ByVal BaseDate As Date, ByVal EndDateInfo As CLS_eSchedulesConfig_Info.CLS_EndDate_Info) As Date
        Return m_eSchedulesConfig_DAL.GetEndDate(BaseDate, EndDateInfo)
    End Function

    ''' <summary>
    ''' Runs the whole scheduler load and reports through the callback instead of returning or
    ''' throwing. Events arrive in this order: SHOWLOADING, a series of PROGRESS messages, then
    ''' either DATARESULT with the filled result or ERROR with the message, and HIDELOADING last on
    ''' every path. Parameter dates apply only when the configuration's date type is PARAMETER.
    ''' AptFilter and ResFilter narrow appointments and resources, and LoadLayout adds the saved
    ''' layout XML for FormName.
    ''' </summary>
    Public Sub LoadData(ByVal Callback As CLS_BackgroundCallBack, ByVal ScheduleConfigInfo As CLS_eSchedulesConfig_Info, ByVal ParamStartDate As Date, ByVal ParamEndDate As Date,
                        ByVal OptionKey As String, ByVal FormName As String, ByVal AptFilter As String, ByVal ResFilter As String, ByVal LoadLayout As Boolean)
        Try
            ' Sent first; the Finally block pairs it with HIDELOADING on every exit path,
            ' including the early exit below.
            Callback.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "SHOWLOADING"})

            Dim dtResult As New CLS_eSchedulesConfig_Info.DataResult
            With dtResult

                Callback.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "PROGRESS", .MssgDet = "Cargando configuración..."})

                ' No configuration, or an id of 0 or less, ends the load quietly. Exit Sub still
                ' runs the Finally block, so HIDELOADING is sent, but neither DATARESULT nor ERROR
                ' is.
                If ScheduleConfigInfo Is Nothing OrElse ScheduleConfigInfo.Id <= 0 Then
                    Exit Sub
                End If

                ' The result holds the same configuration object that was passed in, so the date
                ' assignments below change that object.
                .SchedulesConfigInfo = ScheduleConfigInfo

                ' Today with the time stripped; it feeds only the start-date calculation.
                Dim BaseDate As Date = Now.Date
                ' For PARAMETER dates, the caller's values replace the configured ones before the
                ' range is computed. They remain in the configuration carried by the result.
                If .SchedulesConfigInfo.StartDateInfo.Type = CLS_eSchedulesConfig_Info.eDateType.PARAMETER Then
                    .SchedulesConfigInfo.StartDateInfo.StartDate = ParamStartDate
                End If
                If .SchedulesConfigInfo.EndDateInfo.Type = CLS_eSchedulesConfig_Info.eDateType.PARAMETER Then
                    .SchedulesConfigInfo.EndDateInfo.AptEndDate = ParamEndDate
                End If

                ' Alias of this same instance, so the calls below use this object's data layer and
                ' connection string.
                Dim BAL As CLS_eSchedulesConfig_BAL = Me

                Callback.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "PROGRESS", .MssgDet = "Cargando intervalo de fechas..."})
                ' Start comes first because GetEndDate takes this start as its base; swapping
                ' these two lines changes the end date.
                .StartDate = BAL.GetStartDate(BaseDate, .SchedulesConfigInfo.StartDateInfo)
                .EndDate = BAL.GetEndDate(.StartDate, .SchedulesConfigInfo.EndDateInfo)

                ' Statuses load before resources because the join below runs only when this table
                ' is already filled. Without a status data source, resources get no status
                ' columns.
                If Not String.IsNullOrWhiteSpace(.SchedulesConfigInfo.ResourceStatusDataSource) Then
                    Callback.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "PROGRESS", .MssgDet = "Cargando estatus de recursos..."})
                    .TableResourceStatuses = BAL.GetResourceStatuses(.SchedulesConfigInfo)
                End If

                ' Resources load only when their data source is set; ResFilter reaches the data
                ' layer unchanged.
                If Not String.IsNullOrWhiteSpace(.SchedulesConfigInfo.ResourceDataSource) Then
                    Callback.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "PROGRESS", .MssgDet = "Cargando recursos..."})
                    .TableResources = BAL.GetResources(.SchedulesConfigInfo, ResFilter)

                    ' The join runs only if resources have a StatusId column and statuses were
                    ' loaded.
                    If .TableResources.Columns.Contains("StatusId") AndAlso .TableResourceStatuses IsNot Nothing Then
                        Dim StatusDisplayName As String = "StatusDisplayName", StatusColor As String = "StatusColor", StatusImage As String = "StatusImage"

                        ' The resource table must not already contain columns named
                        ' StatusDisplayName, StatusColor or StatusImage. Adding a duplicate column
                        ' name raises an exception, which ends the load with ERROR.
                        .TableResources.Columns.Add(StatusDisplayName, GetType(String))
                        ' StatusColor is typed Integer, so each status Color value must convert to
                        ' an integer when copied. A value that does not convert makes the
                        ' assignment throw, and the load ends with ERROR.
                        .TableResources.Columns.Add(StatusColor, GetType(Integer))
                        ' The image column is added only if the status table has one, matching the
                        ' guarded copy further down.
                        If .TableResourceStatuses.Columns.Contains("Image") Then .TableResources.Columns.Add(StatusImage, GetType(Object))

                        ' Resources whose status is not found keep DBNull in the added columns.
                        For Each fila As DataRow In .TableResources.Rows
                            ' The status id is turned into text and written into the select
                            ' expression as a quoted literal.
                            Dim StatusId As String = fila("StatusId").ToString()
                            With .SchedulesConfigInfo.ResourceStatusMapping
                                ' Single quotes in the id are doubled so the expression stays
                                ' valid: an id A'B becomes [Id] = 'A''B'.
                                Dim ListFilas As DataRow() = dtResult.TableResourceStatuses.Select(String.Format("[{0}] = '{1}'", "Id", StatusId.Replace("'", "''")))
                                ' When several statuses share the id, only the first match is
                                ' used.
                                If ListFilas IsNot Nothing AndAlso ListFilas.Length > 0 Then
                                    ' Each of the three values is copied only if the status table
                                    ' has that column. A status table with only Id and Color fills
                                    ' only StatusColor.
                                    If dtResult.TableResourceStatuses.Columns.Contains("DisplayName") Then fila(StatusDisplayName) = ListFilas(0)("DisplayName")
                                    If dtResult.TableResourceStatuses.Columns.Contains("Color") Then fila(StatusColor) = ListFilas(0)("Color")
                                    If dtResult.TableResourceStatuses.Columns.Contains("Image") Then fila(StatusImage) = ListFilas(0)("Image")
                                End If

                            End With
                        Next

                    End If
                End If

                ' Appointment statuses and labels load only when their data source is set. Nothing
                ' later in this method reads them; they are passed on in the result.
                If Not String.IsNullOrWhiteSpace(.SchedulesConfigInfo.AppointmentStatusDataSource) Then
                    Callback.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "PROGRESS", .MssgDet = "Cargando estatus de regístros..."})
                    .TableAppointmentStatuses = BAL.GetAppointmentStatuses(.SchedulesConfigInfo)
                End If

                If Not String.IsNullOrWhiteSpace(.SchedulesConfigInfo.AppointmentLabelDataSource) Then
                    Callback.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "PROGRESS", .MssgDet = "Cargando etiquetas de regístros..."})
                    .TableAppointmentLabels = BAL.GetAppointmentLabels(.SchedulesConfigInfo)
                End If

                ' Appointments load last among the tables because their filter is built from the
                ' resources already loaded.
                If Not String.IsNullOrWhiteSpace(.SchedulesConfigInfo.AppointmentDataSource) Then
                    Callback.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "PROGRESS", .MssgDet = "Cargando regístros..."})
                    ' Stays empty unless a resource condition or AptFilter is added, in which case
                    ' an empty filter string goes to the data layer.
                    Dim FilterStr As New StringBuilder

                    'Recursos
                    If Not String.IsNullOrWhiteSpace(.SchedulesConfigInfo.AppointmentMapping.ResourceId) AndAlso .TableResources IsNot Nothing AndAlso .TableResources.Rows.Count > 0 Then
                        ' Collects the Id of every loaded resource into a comma-separated list;
                        ' blank ids are skipped and the rest trimmed, so ids 3, " 7" and "" give
                        ' 3,7. This runs only when the appointment mapping names a resource column
                        ' and at least one resource row exists. The resource table needs an Id
                        ' column here, or the lookup throws and the load ends with ERROR.
                        Dim LstRecursos As New StringBuilder
                        For Each fila As DataRow In .TableResources.Rows
                            Dim resStr As String = fila("Id").ToString
                            If Not String.IsNullOrWhiteSpace(resStr) Then
                                ' A comma goes before every id except the first, so the list never
                                ' starts or ends with one.
                                If Not String.IsNullOrWhiteSpace(LstRecursos.ToString()) Then
                                    LstRecursos.Append(",")
                                End If

                                LstRecursos.Append(resStr.Trim)
                            End If
                        Next

                        If Not String.IsNullOrWhiteSpace(LstRecursos.ToString()) Then
                            ' Ids are inserted unquoted into an IN clause on the mapped column,
                            ' e.g. ([ResourceId] IN (3,7)) when the mapping names ResourceId. If
                            ' every id was blank, no resource condition is added, and appointments
                            ' are not limited by resource.
                            FilterStr.AppendFormat("([{0}] IN ({1}))", .SchedulesConfigInfo.AppointmentMapping.ResourceId, LstRecursos.ToString())
                        End If
                    End If

                    'Extras
                    If Not String.IsNullOrWhiteSpace(AptFilter) Then
                        ' AND is inserted only when a resource condition already exists, giving
                        ' e.g. ([ResourceId] IN (3,7)) AND followed by AptFilter. With no resource
                        ' condition, AptFilter is the whole filter.
                        If Not String.IsNullOrWhiteSpace(FilterStr.ToString()) Then
                            FilterStr.Append(" AND ")
                        End If
                        ' The caller's filter text is appended exactly as given.
                        FilterStr.Append(AptFilter)
                    End If

                    .TableAppointments = BAL.GetAppointments(.SchedulesConfigInfo, FilterStr.ToString())
                End If

                ' The range handed back may be wider than the computed one, so that every loaded
                ' appointment falls inside the limits.
                Callback.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "PROGRESS", .MssgDet = "Recalculando intervalo de fechas..."})

                ' The limits start as the computed range with times dropped; below they can only
                ' widen, never shrink.
                Dim FechaMin As Date = .StartDate.Date
                Dim FechaMax As Date = .EndDate.Date

                ' With no appointment data source the table stays Nothing, and the limits equal
                ' the computed range.
                If .TableAppointments IsNot Nothing Then
                    If .TableAppointments.Columns.Contains("Start") Then
                        ' MIN over an empty table, or over Start values that are all null, gives
                        ' DBNull, which the check below treats as nothing to widen.
                        Dim FechaMenor As Object = .TableAppointments.Compute(String.Format("MIN([{0}])", "Start"), String.Empty)
                        If FechaMenor IsNot Nothing AndAlso Not IsDBNull(FechaMenor) Then
                            ' Example: for a range from day 10 to day 20, an earliest appointment
                            ' start on day 8 moves the lower limit to day 8, while one on day 12
                            ' leaves it at day 10. Start values must convert to Date for this
                            ' cast.
                            If CType(FechaMenor, Date).Date < .StartDate.Date Then
                                FechaMin = CType(FechaMenor, Date).Date
                            End If
                        End If
                    End If

                    ' A missing End column leaves the upper limit at the computed end.
                    If .TableAppointments.Columns.Contains("End") Then
                        Dim FechaMayor As Object = .TableAppointments.Compute(String.Format("MAX([{0}])", "End"), String.Empty)
                        If FechaMayor IsNot Nothing AndAlso Not IsDBNull(FechaMayor) Then
                            ' Same rule for the upper limit using the latest End: an appointment
                            ' ending on day 25 moves the limit from day 20 to day 25.
                            If CType(FechaMayor, Date).Date > .EndDate.Date Then
                                FechaMax = CType(FechaMayor, Date).Date
                            End If
                        End If
                    End If
                End If

                ' StartDate and EndDate keep the computed range; only these limits reflect the
                ' appointments.
                .LimitStartDate = FechaMin
                .LimitEndDate = FechaMax

                ' The layout is fetched only on request. It is keyed by form name, the fixed
                ' control name "SchedulerControl" and the configuration id as text, so id 4 gives
                ' "4".
                If LoadLayout Then
                    Callback.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "PROGRESS", .MssgDet = "Cargando layout..."})
                    Dim BALLay As New CLS_eControlLayout_BAL
                    .ScheduleLayoutXml = BALLay.GetLayoutXml(FormName, "SchedulerControl", CStr(.SchedulesConfigInfo.Id))
                End If

            End With

            ' Reached only when the early exit was not taken and nothing threw; the whole result
            ' travels in the event's Obj.
            Callback.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "DATARESULT", .Obj = dtResult})

        Catch ex As Exception
            ' Exceptions stop here rather than reaching the caller. StrValue carries the message
            ' behind a "LoadData: " prefix, and no DATARESULT is sent.
            Callback.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "ERROR", .StrValue = String.Format("LoadData: {0}", ex.Message)})
        Finally
            ' Runs after DATARESULT, ERROR or the early exit alike, so every SHOWLOADING gets a
            ' matching HIDELOADING.
            Callback.FireEvent(New CLS_BackgroundResponseInfo With {.StepCustom = "HIDELOADING"})
        End Try


    End Sub

#End Region

End Class
End Namespace
