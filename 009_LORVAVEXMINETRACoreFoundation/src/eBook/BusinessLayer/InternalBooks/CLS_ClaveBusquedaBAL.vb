' Defines the internal book that stores search keys, each a key with a description. It builds the
' book's field template and its book structure, registers a help table for the book, and seeds a
' set of default keys. GetBookStructure wraps the template from GetTemplateFieldCollection, and
' GetTemplateFieldStruct returns that same template through IInternalBook. GetHelp_ClaveBusqueda
' and InsertaRegistrosDefault both find the book by m_BookName, so they work only once the book
' exists under that name.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBook.BusinessLayer.InternalBooks
Public Class CLS_ClaveBusquedaBAL
    Inherits CLS_InternalBook
    Implements IInternalBook

    ''' <summary>
    ''' Nombre del Libro
    ''' </summary>
    Public Const m_BookName As String = "eClaveBusqueda"

    ''' <summary>
    ''' DAL de Clave Busqueda
    ''' </summary>
    Private m_ClaveBusquedaDAL As New DataLayer.InternalBooks.CLS_ClaveBusquedaDAL

    Public Const m_BookDescription As String = ""
    Public Const m_Version As String = "4.0.6.5" 'Versión inicial.
    ''' <summary>
    ''' Returned by FixedHeaderTable as part of IInternalBook.
    ''' </summary>
    Public Const m_FixedTableName As Boolean = True

#Region "Creación del Libro"

    ''' <summary>
    ''' Builds the four header fields, all in section "E" and placed at X=5. Their Y positions are
    ''' 25, 45, 65 and 85, and their tab indexes are 10, 15, 20 and 20. Only the key and the
    ''' description get BaseField numbers (1 and 2). The key is mandatory and unique, and
    ''' CveEquivContpaq is created hidden.
    ''' </summary>
    Public Function GetTemplateFieldCollection() As CLS_Template_Field_Collection
        Dim FieldCollection As New CLS_Template_Field_Collection
        Dim AddField As New CLS_Template_Fields

        AddField = New CLS_Template_Fields
        With AddField
            .BaseField = 1
            .Coord_X = 5
            .Coord_Y = 25
            .Description = "Clave"
            ' This field name and "Descripcion" below must match the column names that
            ' InsertaRegistrosDefault writes and the Field1/Field2 of the help table in
            ' GetHelp_ClaveBusqueda.
            .FieldName = "CveBusqueda"
            .FieldType = "CLAVE"
            .Hide = False
            .isMandatory = True
            .Length = 50
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 10
            .Unique = True
            .Width = 112
        End With
        FieldCollection.Add(AddField)

        AddField = New CLS_Template_Fields
        With AddField
            .BaseField = 2
            .Coord_X = 5
            .Coord_Y = 45
            .Description = "Descripción"
            .FieldName = "Descripcion"
            .FieldType = "TEXTO"
            .Hide = False
            .Length = 50
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 15
            .Width = 400
        End With
        FieldCollection.Add(AddField)

        'campos de proyecto
        AddField = New CLS_Template_Fields
        With AddField
            .Coord_X = 5
            .Coord_Y = 65
            .Description = "TipoPolizaSAT"
            .FieldName = "TipoPolizaSAT"
            .FieldType = "CLAVE"
            .Hide = False
            .isMandatory = False
            .Length = 50
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 20
            .Unique = True
            .Width = 112
        End With
        FieldCollection.Add(AddField)

        AddField = New CLS_Template_Fields
        With AddField
            .Coord_X = 5
            .Coord_Y = 85
            .Description = "CveEquivContpaq"
            .FieldName = "CveEquivContpaq"
            .FieldType = "TEXTO"
            .Hide = True
            .Length = 50
            .Letter = ""
            .Read_Only = False
            .SectionType = "E"c
            .TabIndex = 20
            .Width = 112
        End With
        FieldCollection.Add(AddField)
        Return FieldCollection
    End Function

    ''' <summary>
    ''' Joins the header info and the field template into a CLS_BookStructure for the given
    ''' assembly. Any failure is rethrown with a "GetBookStructure:" prefix and the original as the
    ''' inner exception, so a normal return always carries a new structure.
    ''' </summary>
    Public Function GetBookStructure(ByVal AssemblyName As String) As CLS_BookStructure
        Dim bookStruct As CLS_BookStructure = Nothing

        Try
            Dim LibHdr As New CLS_BookInfo

            With LibHdr
                .Description = "Claves de búsqueda"
                .HeaderTableName = m_BookName
                .Name = m_BookName
            End With

            Dim LibTree As New CLS_Template
            With LibTree
                .Description = m_BookName
                .Fields = GetTemplateFieldCollection()
            End With
            bookStruct = New CLS_BookStructure(AssemblyName, LibHdr, "Book para la captura de las difeerentes claves de búsqueda.", LibTree)

        Catch ex As Exception
            Throw New Exception(String.Format("GetBookStructure: {0}", ex.Message), ex)
        End Try

        Return bookStruct
    End Function

#End Region

#Region "Metodos Comunes"

    ''' <summary>
    ''' Lista Resumida
    ''' </summary>
    ''' <returns>DataTable con los datos de la ayuda General</returns>
    Public Function GetSimpleHelpTable() As DataTable
        Return m_ClaveBusquedaDAL.GetSimpleHelpTable
    End Function

    ''' <summary>
    ''' Find-or-create: returns the Id of this book's help table, creating it on first use. Returns
    ''' 0 when the book is not found or its Id is 0 or less.
    ''' </summary>
    Public Function GetHelp_ClaveBusqueda() As Integer
        Try
            Dim bookComparacion As New CLS_Book
            Dim infoLibro As CLS_BookInfo = bookComparacion.GetBook(m_BookName)
            Dim idHelp As Integer
            If IsNothing(infoLibro) = False Then
                If infoLibro.Id > 0 Then
                    Dim help As New CLS_HELP
                    Dim infoTablaAyuda As New CLS_TabEstInfo
                    With infoTablaAyuda
                        .Description = "AYUDA-eClaveBusqueda"
                    End With

                    'verificar que no existe la tabla de ayuda
                    Dim listaAyudas As List(Of CLS_TabEstInfo) = help.FindBy(infoTablaAyuda)
                    If IsNothing(listaAyudas) = False AndAlso listaAyudas.Count > 0 Then
                        ' When several help tables match, the first one in the list is used.
                        idHelp = listaAyudas(0).Id
                    Else
                        With infoTablaAyuda
                            .Field1 = "CveBusqueda"
                            .Field2 = "Descripcion"
                            .Header1 = "CveBusqueda"
                            .Header2 = "Descripcion"
                            .TableName = infoLibro.HeaderTableName
                            ' The code joins a fixed prefix with the book Id; for example, book Id
                            ' 12 gives "AF4-12".
                            .Code = "AF4-" & infoLibro.Id.ToString
                            .Status = CLS_TabEstInfo.eStatus.sActivo
                            idHelp = help.Save(infoTablaAyuda)
                        End With
                    End If
                End If
            End If
            Return idHelp
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Seeds ten default keys, from FAC to TRF, but only when the header table loaded with filter
    ''' "num_doc &gt; 0" has no rows. After a successful Update a later call finds rows and writes
    ''' nothing. Nothing is written when HeaderTable is Nothing.
    ''' </summary>
    Public Sub InsertaRegistrosDefault()
        Try
            Dim bookDS As New CLS_BookDataset(m_BookName, "num_doc > 0")
            Dim row As DataRow
            If IsNothing(bookDS.HeaderTable) = False Then
                If bookDS.HeaderTable.Rows.Count = 0 Then
                    'agregamos los registros default
                    row = bookDS.HeaderTable.NewRow
                    row("CveBusqueda") = "FAC"
                    row("Descripcion") = "FACTURAS CLIENTES"
                    bookDS.HeaderTable.Rows.Add(row)

                    row = bookDS.HeaderTable.NewRow
                    row("CveBusqueda") = "CAN"
                    row("Descripcion") = "CANCELACIONES"
                    bookDS.HeaderTable.Rows.Add(row)

                    row = bookDS.HeaderTable.NewRow
                    row("CveBusqueda") = "ING"
                    row("Descripcion") = "INGRESOS"
                    bookDS.HeaderTable.Rows.Add(row)

                    row = bookDS.HeaderTable.NewRow
                    row("CveBusqueda") = "DIA"
                    row("Descripcion") = "DIARIO"
                    bookDS.HeaderTable.Rows.Add(row)

                    row = bookDS.HeaderTable.NewRow
                    row("CveBusqueda") = "FACPROV"
                    row("Descripcion") = "FACTURAS PROVEEDORES"
                    bookDS.HeaderTable.Rows.Add(row)

                    row = bookDS.HeaderTable.NewRow
                    row("CveBusqueda") = "ALM_E"
                    row("Descripcion") = "ALMACEN ENTRADAS"
                    bookDS.HeaderTable.Rows.Add(row)

                    row = bookDS.HeaderTable.NewRow
                    row("CveBusqueda") = "ALM_S"
                    row("Descripcion") = "ALMACEN SALIDAS"
                    bookDS.HeaderTable.Rows.Add(row)

                    row = bookDS.HeaderTable.NewRow
                    row("CveBusqueda") = "CHE"
                    row("Descripcion") = "CHEQUE"
                    bookDS.HeaderTable.Rows.Add(row)

                    row = bookDS.HeaderTable.NewRow
                    row("CveBusqueda") = "PAGO"
                    row("Descripcion") = "PAGO CXC"
                    bookDS.HeaderTable.Rows.Add(row)

                    row = bookDS.HeaderTable.NewRow
                    row("CveBusqueda") = "TRF"
                    row("Descripcion") = "TRANSFERENCIA"
                    bookDS.HeaderTable.Rows.Add(row)

                    ' Persists the ten new rows in one call; until this call they exist only in
                    ' the in-memory table.
                    bookDS.Update()

                Else
                    'Ya tenemos los registros default
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

#Region "Proiedades"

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

    ''' <summary>
    ''' Builds a fresh collection on each call, the same layout that GetBookStructure uses.
    ''' </summary>
    Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
        Return GetTemplateFieldCollection()
    End Function

#End Region

End Class
End Namespace
