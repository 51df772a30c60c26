' Business layer for the signature-batch book "iFirmasPorLote". Saves, deletes, detail operations,
' the help table and the next folio all go through one CLS_FirmasPorLoteDAL created in the
' constructor. GetBookStructure bundles the book description, with header table iFirmasPorLote and
' detail table iFirmasPorLoteDet, together with a template. That template comes from
' GetTemplateFieldStruct, which parses comma-separated schema strings into template fields. The
' template is stamped with TemplateVersion, while the Version property reports m_Version.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks

Namespace eBook.BusinessLayer.InternalBooks
Public Class CLS_FirmasPorLoteBAL
    Inherits CLS_InternalBook
    Implements IInternalBook
    Private m_FirmasPorLoteDAL As CLS_FirmasPorLoteDAL
    ''' <summary>
    ''' This value goes only into the template built by GetBookStructure; the Version property
    ''' reports the separate m_Version.
    ''' </summary>
    Private Const TemplateVersion As String = "4.4.7.5"
    '*****************************************************************************************
    '*************** INFORMACION DEL MODULO **************************************************
    '*****************************************************************************************
    Public Const m_BookName As String = "iFirmasPorLote"
    '*****************************************************************************************

    Public Property ConnectionString As String
        Get
            Return m_FirmasPorLoteDAL.ConnectionString
        End Get
        Set(value As String)
            m_FirmasPorLoteDAL.ConnectionString = value
            m_FirmasPorLoteDAL.ConnectionString = value
        End Set
    End Property

    Public Const m_FixedTableName As Boolean = True
    Public Sub New()
        m_FirmasPorLoteDAL = New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_FirmasPorLoteDAL()
    End Sub

    Public Function GetEntityObject(Id As Integer) As CLS_FirmaPorLoteInfo
        Return m_FirmasPorLoteDAL.GetEntityObject(Id)
    End Function

    ''' <summary>
    ''' A null argument throws. Otherwise an Id of 0 means insert, and the new id is written back
    ''' onto the caller's object, so saving the same object again updates it. Unlike the signature
    ''' book, Save does no lookup for an existing record.
    ''' </summary>
    Public Function Save(FirmasPorLoteInfo As CLS_FirmaPorLoteInfo) As Integer
        If FirmasPorLoteInfo Is Nothing Then
            Throw New Exception("No recibí el objeto que desea guardar.")
        End If
        If FirmasPorLoteInfo.Id = 0 Then 'Insertar
            FirmasPorLoteInfo.Id = m_FirmasPorLoteDAL.Insert(FirmasPorLoteInfo)
            Return FirmasPorLoteInfo.Id
        Else 'Actualizar
            m_FirmasPorLoteDAL.update(FirmasPorLoteInfo)
            Return FirmasPorLoteInfo.Id
        End If
    End Function

    Public Function Delete(Id As Integer) As Boolean
        Return m_FirmasPorLoteDAL.Delete(Id)
    End Function

    ''' <summary>
    ''' Passes the batch id, cycle and step to the DAL and returns its Boolean result;
    ''' MarcaDevueltoLoteDet forwards the same three keys.
    ''' </summary>
    Public Function DeleteDET(Id As Integer, CicloId As Integer, Paso As Integer) As Boolean
        Return m_FirmasPorLoteDAL.DeleteDET(Id, CicloId, Paso)
    End Function

    Public Function MarcaDevueltoLoteDet(Id As Integer, CicloId As Integer, Paso As Integer) As Boolean
        Return m_FirmasPorLoteDAL.MarcarDevueltoLoteDet(Id, CicloId, Paso)
    End Function

    Public Function GetSimpleHelpTable() As DataTable
        Return m_FirmasPorLoteDAL.GetSimpleHelpTable()
    End Function

    Public Function GetNextFolio() As Integer
        Return m_FirmasPorLoteDAL.GetNextFolio()
    End Function

#Region "IInternalBook"
    ''' <summary>
    ''' A public mutable field rather than a constant, so any holder can change what BookDescription
    ''' returns.
    ''' </summary>
    Public m_BookDescription As String = "Firmas por lote"
    Public ReadOnly Property BookDescription As String Implements IInternalBook.BookDescription
        Get
            Return m_BookDescription
        End Get
    End Property
    Public ReadOnly Property BookName As String Implements IInternalBook.BookName
        Get
            Return m_BookName
        End Get
    End Property

    Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
        Get
            Return m_FixedTableName
        End Get
    End Property
    Public Const m_Version As String = "4.4.7.6"
    Public ReadOnly Property Version As String Implements IInternalBook.Version
        Get
            Return m_Version
        End Get
    End Property

    ''' <summary>
    ''' The local BookDescription hides the property of the same name inside this method. The book's
    ''' Description is therefore the longer local text, not m_BookDescription. The folio starts at
    ''' 1, and both the book Name and the template Description use m_BookName through the BookName
    ''' property.
    ''' </summary>
    Public Function GetBookStructure(AssemblyName As String) As CLS_BookStructure
        Dim BookDescription As String = "Book para almacenar las firmas por lote."
        Dim bookInfo As New CLS_BookInfo With
        {
        .ActualFolio = 1,
        .Description = BookDescription,
        .HeaderTableName = m_BookName,
        .DetailTableName = "iFirmasPorLoteDet",
        .IsForModule = True,
        .Name = BookName,
        .Status = CLS_BookInfo.eStatus.Activo
        }

        Dim templateInfo As New CLS_Template With {
            .Description = BookName,
            .Fields = Me.GetTemplateFieldStruct,
            .TemplateType = CLS_TemplateInfo.eType.ConfiguracionSistema,
            .Version = TemplateVersion
        }

        Return New CLS_BookStructure(AssemblyName, bookInfo, BookDescription, templateInfo)
    End Function


    Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
        Dim Header As New List(Of String)
        ' Each entry is "FieldName,Description,Type,Length,BaseField,Section". The six "E" entries
        ' are header fields and the three "D" entries are detail fields.
        Header.Add(String.Format("{0},{1},{2},{3},{4},{5}", "ClaveLote", "ClaveLote", "Texto", "100", "0", "E"))
        Header.Add(String.Format("{0},{1},{2},{3},{4},{5}", "DescripcionLote", "DescripcionLote", "Texto", "100", "0", "E"))
        Header.Add(String.Format("{0},{1},{2},{3},{4},{5}", "FechaFirmado", "FechaFirma", "Fecha", "0", "0", "E"))
        Header.Add(String.Format("{0},{1},{2},{3},{4},{5}", "FolioLote", "FolioLote", "Numero", "0", "0", "E"))
        Header.Add(String.Format("{0},{1},{2},{3},{4},{5}", "CicloFirmaId", "CicloFirmaId", "Numero", "0", "0", "E"))
        Header.Add(String.Format("{0},{1},{2},{3},{4},{5}", "Paso", "Paso", "Numero", "0", "0", "E"))
        Header.Add(String.Format("{0},{1},{2},{3},{4},{5}", "IdLote", "IdLote", "Numero", "0", "0", "D"))
        Header.Add(String.Format("{0},{1},{2},{3},{4},{5}", "IdDocumento", "IdDocumento", "Numero", "0", "0", "D"))
        Header.Add(String.Format("{0},{1},{2},{3},{4},{5}", "Devuelto", "Devuelto", "SINO", "0", "0", "D"))

        Dim fields As New CLS_Template_Field_Collection
        Dim newField As CLS_Template_Fields
        Dim column_Y As Double = 5, column_Y_increment As Double = 20, tabIndex As Double = 0, tabIndex_increment As Double = 5

        For Each fieldSchema As String In Header 'Campos clave del header
            newField = New CLS_Template_Fields
            ' The positions are fixed, so no part may contain a comma; one would shift every later
            ' value.
            Dim fs() As String = fieldSchema.Split(",")

            ' column_Y starts at 5 and rises by 20, and tabIndex starts at 0 and rises by 5. The
            ' first field therefore gets Coord_Y 25 and TabIndex 5, and the ninth gets Coord_Y 185
            ' and TabIndex 45.
            column_Y += column_Y_increment
            tabIndex += tabIndex_increment
            newField.Coord_X = 5
            newField.Coord_Y = column_Y
            newField.TabIndex = tabIndex
            newField.Hide = False
            newField.isMandatory = False
            newField.FieldName = fs(0)
            newField.Description = fs(1)
            ' The list uses only Texto, Numero, Fecha and SINO. A type outside the cases leaves
            ' FieldType unset, and only Numero also clears Letter.
            Select Case fs(2)
                Case "Texto"
                    newField.FieldType = "TEXTO"
                Case "Clave"
                    newField.FieldType = "CLAVE"
                Case "Numero"
                    newField.FieldType = "NUMERO"
                    newField.Letter = ""
                Case "Fecha"
                    newField.FieldType = "FECHA"
                Case "Archivo"
                    newField.FieldType = "ARCHIVO"
                Case "SINO"
                    newField.FieldType = "SINO"
            End Select
            ' "0" means keep the field's default; otherwise "100" becomes Length 100.
            If fs(3) <> "0" Then
                newField.Length = CType(fs(3), Integer)
            End If
            If fs(4) <> "0" Then
                ' A non-zero value is converted to Integer and assigned to BaseField; every
                ' current entry uses "0", so BaseField keeps its default.
                newField.BaseField = CType(fs(4), Integer)
            End If
            newField.Width = 112
            newField.Read_Only = False
            newField.DefaultValue = ""
            ' "E" and "D" set the matching section and ActualizaChecka; any other code leaves both
            ' unset.
            If fs(5) = "E" Then
                newField.SectionType = "E"
                newField.ActualizaChecka = True
            ElseIf fs(5) = "D" Then
                newField.SectionType = "D"
                newField.ActualizaChecka = True
            End If
            fields.Add(newField)
        Next
        Return fields
    End Function

#End Region

End Class
End Namespace
