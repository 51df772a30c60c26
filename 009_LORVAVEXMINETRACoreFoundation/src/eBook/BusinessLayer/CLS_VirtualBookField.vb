' Converts between a virtual book column record (CLS_FileVirtualConf), which stores flags and
' types as short codes, and an object with typed properties. LoadObject decodes a record into the
' properties. Save encodes them back onto the held record and then inserts or updates it. FindBy
' builds a filter record from the properties a caller changed from their defaults and wraps each
' match. Each method logs its error to the console and rethrows it with its own message prefix.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports System
Imports System.Collections.Generic

Namespace eBook.BusinessLayer

    Public Class CLS_VirtualBookField
        ''' <summary>
        ''' Holds the record last loaded, or the one Save created; Save reuses it, so record fields
        ''' this class does not map keep their loaded values.
        ''' </summary>
        Private m_dColumn As CLS_FileVirtualConf
        Private m_Id As Integer
        Private m_VirtualBookId As Integer
        Private m_TemplateId As Integer
        Private m_WorkSheet As String = ""
        Private m_BookDescription As String = ""
        ''' <summary>
        ''' Defaults to the moment the instance is constructed, not an empty date; FindBy never
        ''' compares this property, so it has no effect on searches.
        ''' </summary>
        Private m_LastImportDate As Date = Now
        Private m_LastFileName As String = ""
        Private m_IncludeColumn As Boolean
        Private m_ColumnName As String = ""
        Private m_ColumnType As CLS_Template_Fields.eFieldTypes
        ''' <summary>
        ''' A String, not a Boolean: LoadObject stores "True" through implicit conversion, Save and
        ''' FindBy convert it back with CBool, and "" means not set.
        ''' </summary>
        Private m_IsKeyColumn As String = ""
        Private m_OriginalColumn As String = ""

        Public Property Id As Integer
            Get
                Return m_Id
            End Get
            Set(value As Integer)
                m_Id = value
            End Set
        End Property
        Public Property VirtualBookId As Integer
            Get
                Return m_VirtualBookId
            End Get
            Set(value As Integer)
                m_VirtualBookId = value
            End Set
        End Property
        Public Property TemplateId As Integer
            Get
                Return m_TemplateId
            End Get
            Set(value As Integer)
                m_TemplateId = value
            End Set
        End Property
        Public Property WorkSheet As String
            Get
                Return m_WorkSheet
            End Get
            Set(value As String)
                m_WorkSheet = value
            End Set
        End Property
        Public Property BookDescription As String
            Get
                Return m_BookDescription
            End Get
            Set(value As String)
                m_BookDescription = value
            End Set
        End Property
        Public Property LastImportDate As Date
            Get
                Return m_LastImportDate
            End Get
            Set(value As Date)
                m_LastImportDate = value
            End Set
        End Property
        Public Property LastFileName As String
            Get
                Return m_LastFileName
            End Get
            Set(value As String)
                m_LastFileName = value
            End Set
        End Property
        Public Property IncludeColumn As Boolean
            Get
                Return m_IncludeColumn
            End Get
            Set(value As Boolean)
                m_IncludeColumn = value
            End Set
        End Property
        Public Property ColumnName As String
            Get
                Return m_ColumnName
            End Get
            Set(value As String)
                m_ColumnName = value
            End Set
        End Property
        Public Property ColumnType As CLS_Template_Fields.eFieldTypes
            Get
                Return m_ColumnType
            End Get
            Set(value As CLS_Template_Fields.eFieldTypes)
                m_ColumnType = value
            End Set
        End Property
        Public Property IsKeyColumn As String
            Get
                Return m_IsKeyColumn
            End Get
            Set(value As String)
                m_IsKeyColumn = value
            End Set
        End Property
        Public Property OriginalColumn As String
            Get
                Return m_OriginalColumn
            End Get
            Set(value As String)
                m_OriginalColumn = value
            End Set
        End Property

        Public Sub New()
            'nothing needed
        End Sub

        ''' <summary>
        ''' The record's own constructor runs before LoadObject's Try, so an error it raises reaches
        ''' the caller without the prefixed message.
        ''' </summary>
        Public Sub New(ByVal Id As Integer)
            LoadObject(New CLS_FileVirtualConf(Id))
        End Sub

        Public Sub New(ByVal VirtualBookColumn As CLS_FileVirtualConf)
            LoadObject(VirtualBookColumn)
        End Sub

        ''' <summary>
        ''' Nothing is ignored: no property changes and m_dColumn stays as it was, so a later Save
        ''' on a fresh object creates a new record.
        ''' </summary>
        Private Sub LoadObject(ByVal VirtualBookColumn As CLS_FileVirtualConf)
            Try
                If VirtualBookColumn IsNot Nothing Then
                    m_dColumn = VirtualBookColumn
                    With m_dColumn
                        BookDescription = .Des_Bloq
                        ColumnName = .Nom_Col
                        ' Codes are trimmed and upper-cased, so " t " reads as Texto; a code other
                        ' than T, F, C or N leaves ColumnType at its enum default.
                        Select Case .Tip_Col.Trim.ToUpper
                            Case "T" : ColumnType = CLS_Template_Fields.eFieldTypes.Texto
                            Case "F" : ColumnType = CLS_Template_Fields.eFieldTypes.Fecha
                            Case "C" : ColumnType = CLS_Template_Fields.eFieldTypes.Clave
                            Case "N" : ColumnType = CLS_Template_Fields.eFieldTypes.Numero
                        End Select
                        Me.Id = .Id
                        ' Only N (after trimming and upper-casing) means excluded; "I", an empty
                        ' code or any other letter sets True. False is never written here, so it
                        ' keeps its prior value.
                        If .Inc_Col.Trim.ToUpper <> "N" Then Me.IncludeColumn = True
                        ' Only SI matches, so " si " marks a key while "S" or "YES" do not; the
                        ' Boolean True lands in the String property as "True".
                        If .Key_Col.Trim.ToUpper = "SI" Then Me.IsKeyColumn = True
                        LastFileName = .Ult_Archivo
                        LastImportDate = .Ult_Import
                        OriginalColumn = .Org_Col
                        Me.TemplateId = .Id_Doc
                        Me.VirtualBookId = .Cve_Bloq
                        WorkSheet = .Hoja_Trabajo
                    End With
                End If
            Catch ex As Exception
                ' The new exception carries only this prefixed message, so the original exception
                ' type and stack trace do not reach the caller.
                Dim iMsg As String = String.Concat("CLS_VirtualBookColumn.LoadObject: ", ex.Message)
                Console.WriteLine(iMsg)
                Throw New Exception(iMsg)
            End Try
        End Sub

        Public Function Save() As Integer
            Try
                If m_dColumn Is Nothing Then m_dColumn = New CLS_FileVirtualConf
                With m_dColumn
                    .Cve_Bloq = Me.VirtualBookId
                    .Des_Bloq = Me.BookDescription
                    .Hoja_Trabajo = Me.WorkSheet
                    .Id = Me.Id
                    .Id_Doc = Me.TemplateId
                    If Me.IncludeColumn Then
                        .Inc_Col = "I"
                    Else
                        .Inc_Col = "N"
                    End If
                    ' Empty means not a key; otherwise CBool must accept the text. "True" from
                    ' LoadObject gives SI, while text CBool cannot convert raises an error that
                    ' the Catch wraps.
                    If Not String.IsNullOrEmpty(Me.IsKeyColumn) AndAlso CBool(Me.IsKeyColumn) Then
                        .Key_Col = "SI"
                    Else
                        .Key_Col = "NO"
                    End If
                    .Nom_Col = Me.ColumnName
                    .Org_Col = Me.OriginalColumn
                    ' Only the four listed types are written; any other value leaves Tip_Col as it
                    ' was on the loaded or new record.
                    Select Case Me.ColumnType
                        Case CLS_Template_Fields.eFieldTypes.Clave : .Tip_Col = "C"
                        Case CLS_Template_Fields.eFieldTypes.Fecha : .Tip_Col = "F"
                        Case CLS_Template_Fields.eFieldTypes.Numero : .Tip_Col = "N"
                        Case CLS_Template_Fields.eFieldTypes.Texto : .Tip_Col = "T"
                    End Select
                    .Ult_Archivo = Me.LastFileName
                    .Ult_Import = Me.LastImportDate
                    ' Id 0 marks a record that is not yet stored; the Insert result is returned to
                    ' the caller but not written back to Id.
                    If Me.Id = 0 Then
                        Return .Insert
                    Else
                        Return .Update
                    End If
                End With
            Catch ex As Exception
                Dim iMsg As String = String.Concat("CLS_VirtualBookColumn.Save: ", ex.Message)
                Console.WriteLine(iMsg)
                Throw New Exception(iMsg)
            End Try
        End Function

        ''' <summary>
        ''' Works as a query by example: each property of ColumnCfg that differs from a fresh
        ''' instance becomes a filter, and each match is wrapped through the record constructor. A
        ''' property cannot be searched for its default value, such as IncludeColumn False or Id 0,
        ''' because it then equals iDef and adds no filter. Returns Nothing for Nothing input and
        ''' when nothing matches, never an empty list.
        ''' </summary>
        Public Shared Function FindBy(ByVal ColumnCfg As CLS_VirtualBookField) As List(Of CLS_VirtualBookField)
            Dim iColumnList As List(Of CLS_VirtualBookField) = Nothing
            Dim iDef As New CLS_VirtualBookField
            Try
                If ColumnCfg IsNot Nothing Then
                    Dim iVirtualBookColumn As New CLS_FileVirtualConf
                    With ColumnCfg
                        ' Strings are compared against the defaults after trimming and ignoring
                        ' case, so a value of only spaces adds no filter. ColumnCfg's string
                        ' properties must not be Nothing, since each one is trimmed.
                        If .BookDescription.Trim.ToUpper <> iDef.BookDescription.Trim.ToUpper Then iVirtualBookColumn.Des_Bloq = .BookDescription.Trim
                        If .ColumnName.Trim.ToUpper <> iDef.ColumnName.Trim.ToUpper Then iVirtualBookColumn.Nom_Col = .ColumnName.Trim
                        If .ColumnType <> iDef.ColumnType Then
                            Select Case .ColumnType
                                Case CLS_Template_Fields.eFieldTypes.Clave : iVirtualBookColumn.Tip_Col = "C"
                                Case CLS_Template_Fields.eFieldTypes.Fecha : iVirtualBookColumn.Tip_Col = "F"
                                Case CLS_Template_Fields.eFieldTypes.Numero : iVirtualBookColumn.Tip_Col = "N"
                                Case CLS_Template_Fields.eFieldTypes.Texto : iVirtualBookColumn.Tip_Col = "T"
                            End Select
                        End If
                        If .Id <> iDef.Id Then iVirtualBookColumn.Id = .Id
                        If .IncludeColumn <> iDef.IncludeColumn Then
                            If .IncludeColumn Then
                                iVirtualBookColumn.Inc_Col = "I"
                            Else
                                iVirtualBookColumn.Inc_Col = "N"
                            End If
                        End If
                        ' The default is "", so setting IsKeyColumn to "False" filters on NO,
                        ' while leaving it empty filters on neither value.
                        If .IsKeyColumn <> iDef.IsKeyColumn Then
                            If .IsKeyColumn Then
                                iVirtualBookColumn.Key_Col = "SI"
                            Else
                                iVirtualBookColumn.Key_Col = "NO"
                            End If
                        End If
                        If .LastFileName.Trim.ToUpper <> iDef.LastFileName.Trim.ToUpper Then iVirtualBookColumn.Ult_Archivo = .LastFileName.Trim
                        ' Unlike the other text filters, this value is also upper-cased before it
                        ' goes to the search.
                        If .OriginalColumn.Trim.ToUpper <> iDef.OriginalColumn.Trim.ToUpper Then iVirtualBookColumn.Org_Col = .OriginalColumn.Trim.ToUpper
                        If .TemplateId <> iDef.TemplateId Then iVirtualBookColumn.Id_Doc = .TemplateId
                        If .VirtualBookId <> iDef.VirtualBookId Then iVirtualBookColumn.Cve_Bloq = .VirtualBookId
                        If .WorkSheet.Trim.ToUpper <> iDef.WorkSheet.Trim.ToUpper Then iVirtualBookColumn.Hoja_Trabajo = .WorkSheet.Trim
                    End With
                    Dim iColumns As List(Of CLS_FileVirtualConf) = CLS_FileVirtualConf.FindBy(iVirtualBookColumn)
                    If iColumns IsNot Nothing AndAlso iColumns.Count > 0 Then
                        iColumnList = New List(Of CLS_VirtualBookField)
                        For Each iItem In iColumns
                            If iItem IsNot Nothing Then iColumnList.Add(New CLS_VirtualBookField(iItem))
                        Next
                        Return iColumnList
                    End If
                End If
            Catch ex As Exception
                Dim iMsg As String = String.Concat("CLS_VirtualBookField.FindBy: ", ex.Message)
                Console.WriteLine(iMsg)
                Throw New Exception(iMsg)
            End Try
            Return Nothing
        End Function
    End Class

End Namespace
