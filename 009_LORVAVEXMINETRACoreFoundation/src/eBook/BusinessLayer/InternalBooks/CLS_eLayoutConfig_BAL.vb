' Stores, in an internal book, the text-file layouts that books are exported with, one row per
' layout. Save turns a CLS_eLayoutConfig_Info into a list of field values and inserts or rewrites
' the row. The template below defines the same seven fields as the book's header structure.
Imports LORVAVEX.MINETRA.CoreFoundation.Common.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports FieldType = LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.ModEnums.FieldType
Imports Names = LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_eLayoutConfig_Info.FieldNames

Namespace eBook.BusinessLayer.InternalBooks

    ''' <summary>
    ''' Internal book eLayoutConfig: the layouts of the text files books are exported to (file
    ''' extension, fields cut by a separator or by length, end of line, decimal separator).
    ''' </summary>
    Public Class CLS_eLayoutConfig_BAL
        Inherits CLS_InternalBook
        Implements IInternalBook

        Public Const m_BookName As String = "eLayoutConfig"
        Public Const m_BookDescription As String = "Configuración de layouts de archivos"
        Public Const m_Version As String = "1.0.0.0"
        Public Const m_FixedTableName As Boolean = True

        ''' <summary>
        ''' Adds the layout (Id 0) or rewrites it; returns its id.
        ''' </summary>
        Public Function Save(ByVal Info As CLS_eLayoutConfig_Info) As Integer
            Dim Values As New List(Of CLS_FieldValues)
            With Info
                ' Each text value falls back to "" when the property is Nothing, so the list never
                ' carries a null.
                Values.Add(New CLS_FieldValues(Names.Name, If(.Name, ""), FieldType.Texto))
                Values.Add(New CLS_FieldValues(Names.Description, If(.Description, ""), FieldType.Texto))
                Values.Add(New CLS_FieldValues(Names.FileExtention, If(.FileExtention, ""), FieldType.Texto))
                ' SeparationType is the only numeric setting; CStr turns it into the text form the
                ' value list holds.
                Values.Add(New CLS_FieldValues(Names.SeparationType, CStr(.SeparationType), FieldType.Numero))
                Values.Add(New CLS_FieldValues(Names.Separator, If(.Separator, ""), FieldType.Texto))
                Values.Add(New CLS_FieldValues(Names.EndLine, If(.EndLine, ""), FieldType.Texto))
                Values.Add(New CLS_FieldValues(Names.DecimalSeparator, If(.DecimalSeparator, ""), FieldType.Texto))
                ' An id of 0 or below inserts a row and stores the new id on the caller's object;
                ' a positive id updates that row and is returned unchanged.
                If .Id <= 0 Then
                    .Id = eBOOK.DataLayer.Functions.InsertinBook(m_BookName, Values)
                Else
                    eBOOK.DataLayer.Functions.UpdateinBook(m_BookName, Values, Nothing, .Id)
                End If
                Return .Id
            End With
        End Function

        ''' <summary>
        ''' Positions 0 to 6 place the fields down the form: DecimalSeparator at position 6 lands at
        ''' Y 25 + 6*20 = 145 with tab index 10 + 6*5 = 40. Name is BaseField 1, so it is mandatory
        ''' and keeps the unique flag, because nothing clears it here. Description, with BaseField
        ''' 2, is the second search field.
        ''' </summary>
        Public Function GetTemplateFieldCollection() As CLS_Template_Field_Collection
            Dim tfc As New CLS_Template_Field_Collection
            tfc.Add(HeaderField(Names.Name, "Nombre", "TEXTO", 1, 0))
            tfc.Add(HeaderField(Names.Description, "Descripción", "TEXTO", 2, 1))
            tfc.Add(HeaderField(Names.FileExtention, "Extensión", "TEXTO", 0, 2))
            ' SeparationType is the only NUMERO field, so it gets HeaderField's narrow width of
            ' 112 instead of 400.
            tfc.Add(HeaderField(Names.SeparationType, "Tipo de separación", "NUMERO", 0, 3))
            tfc.Add(HeaderField(Names.Separator, "Separador", "TEXTO", 0, 4))
            tfc.Add(HeaderField(Names.EndLine, "Fin de línea", "TEXTO", 0, 5))
            tfc.Add(HeaderField(Names.DecimalSeparator, "Separador decimal", "TEXTO", 0, 6))
            Return tfc
        End Function

#Region "IBook members"
        Public ReadOnly Property BookName() As String Implements IInternalBook.BookName
            Get
                Return m_BookName
            End Get
        End Property
        Public ReadOnly Property BookDescription() As String Implements IInternalBook.BookDescription
            Get
                Return m_BookDescription
            End Get
        End Property
        Public ReadOnly Property Version() As String Implements IInternalBook.Version
            Get
                Return m_Version
            End Get
        End Property
        Public ReadOnly Property FixedHeaderTable() As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return m_FixedTableName
            End Get
        End Property
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Return GetTemplateFieldCollection()
        End Function
#End Region
    End Class

End Namespace
