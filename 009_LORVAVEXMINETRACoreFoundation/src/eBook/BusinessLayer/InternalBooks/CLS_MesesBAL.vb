' Defines the built-in months catalog book: a two-field template (month number and month name) and
' the book structure with header table "Meses" and detail table "MesesDet". It also seeds the
' twelve Spanish month names once and registers a help entry pointing at the catalog's header
' table. GetTemplateFieldCollection is the single field definition, used by both GetBookStructure
' and the IInternalBook member GetTemplateFieldStruct. Seeding and help registration go through
' the shared book, dataset and help classes, and GetHelp_Meses returns 0 when the book is not
' found.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks
Namespace eBook.BusinessLayer.InternalBooks

    Public Class CLS_MesesBAL
        Inherits CLS_InternalBook
        Implements IInternalBook

        ''' <summary>
        ''' Also used as the header table name, the template description and the dataset name for
        ''' seeding, so renaming it changes all of them.
        ''' </summary>
        Public Const m_BookName As String = "Meses"
        ''' <summary>
        ''' Empty description; BookDescription returns it as is.
        ''' </summary>
        Public Const m_BookDescription As String = ""
        Public Const m_Version As String = "4.0.5.9"
        Public Const m_FixedTableName As Boolean = True

        Public Function GetTemplateFieldCollection() As eBOOK.BusinessLayer.CLS_Template_Field_Collection
            Dim tfc As New eBOOK.BusinessLayer.CLS_Template_Field_Collection
            Dim tf As New CLS_Template_Fields

            tf = New CLS_Template_Fields
            With tf
                ' NumeroMes is BaseField 1 and the only field marked Unique, so month numbers, not
                ' names, are the unique key of the catalog.
                .BaseField = 1
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Número De Mes"
                .FieldName = "NumeroMes"
                .FieldType = "NUMERO"
                .Hide = False
                .isMandatory = True
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 10
                .Unique = True
                .Width = 112
            End With
            tfc.Add(tf)

            tf = New CLS_Template_Fields
            With tf
                .BaseField = 2
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "Nombre De Mes"
                .FieldName = "NombreMes"
                .FieldType = "TEXTO"
                .Hide = False
                .isMandatory = True
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 15
                ' The name column is 400 wide, against 112 for the number column.
                .Width = 400
            End With
            tfc.Add(tf)
            Return tfc
        End Function
        ''' <summary>
        ''' Any failure is rethrown with "GetBookStructure:" in front of the message and the
        ''' original exception kept as InnerException. AssemblyName goes unchanged to
        ''' CLS_BookStructure.
        ''' </summary>
        Public Function GetBookStructure(ByVal AssemblyName As String) As CLS_BookStructure
            Dim res As CLS_BookStructure = Nothing
            Try
                Dim bkinfo As New CLS_BookInfo

                With bkinfo
                    .Description = "Meses cxc"
                    .HeaderTableName = m_BookName
                    .DetailTableName = "MesesDet"
                    .Name = m_BookName
                End With
                Dim tpl As CLS_Template = Nothing
                tpl = New CLS_Template
                With tpl
                    .Description = m_BookName
                    .Fields = GetTemplateFieldCollection()
                End With
                res = New CLS_BookStructure(AssemblyName, bkinfo, "Book para Meses del sinf.", tpl)
            Catch ex As Exception
                Dim msg As String
                msg = String.Format("GetBookStructure: {0}", ex.Message)
                Throw New Exception(msg, ex)
            End Try
            Return res
        End Function

        Public Function GetSimpleHelpTable() As DataTable
            ' Delegates to the data layer's shared method; nothing from this instance is passed.
            Return CLS_MesesDAL.GetSimpleHelpTable()
        End Function
        Public Sub InsertaRegistrosDefault()
            Try
                ' Loads the book's dataset with the filter "num_doc > 0". Whether seeding happens
                ' depends on whether that filtered header table holds any row.
                Dim ds As New BusinessLayer.CLS_BookDataset(m_BookName, "num_doc > 0")
                Dim RegNew As DataRow
                If Not ds.HeaderTable Is Nothing Then
                    ' All or nothing: rows are added only to an empty table. A second call, or a
                    ' catalog that already holds even one month, adds nothing, and missing months
                    ' are not filled in.
                    If ds.HeaderTable.Rows.Count = 0 Then
                        RegNew = ds.HeaderTable.NewRow
                        ' Month numbers are assigned as strings; the column's own type decides how
                        ' the value is converted when stored.
                        RegNew("NumeroMes") = "1"
                        RegNew("NombreMes") = "Enero"
                        ds.HeaderTable.Rows.Add(RegNew)

                        RegNew = ds.HeaderTable.NewRow
                        RegNew("NumeroMes") = "2"
                        RegNew("NombreMes") = "Febrero"
                        ds.HeaderTable.Rows.Add(RegNew)

                        RegNew = ds.HeaderTable.NewRow
                        RegNew("NumeroMes") = "3"
                        RegNew("NombreMes") = "Marzo"
                        ds.HeaderTable.Rows.Add(RegNew)

                        RegNew = ds.HeaderTable.NewRow
                        RegNew("NumeroMes") = "4"
                        RegNew("NombreMes") = "Abril"
                        ds.HeaderTable.Rows.Add(RegNew)

                        RegNew = ds.HeaderTable.NewRow
                        RegNew("NumeroMes") = "5"
                        RegNew("NombreMes") = "Mayo"
                        ds.HeaderTable.Rows.Add(RegNew)

                        RegNew = ds.HeaderTable.NewRow
                        RegNew("NumeroMes") = "6"
                        RegNew("NombreMes") = "Junio"
                        ds.HeaderTable.Rows.Add(RegNew)

                        RegNew = ds.HeaderTable.NewRow
                        RegNew("NumeroMes") = "7"
                        RegNew("NombreMes") = "Julio"
                        ds.HeaderTable.Rows.Add(RegNew)

                        RegNew = ds.HeaderTable.NewRow
                        RegNew("NumeroMes") = "8"
                        RegNew("NombreMes") = "Agosto"
                        ds.HeaderTable.Rows.Add(RegNew)

                        RegNew = ds.HeaderTable.NewRow
                        RegNew("NumeroMes") = "9"
                        RegNew("NombreMes") = "Septiembre"
                        ds.HeaderTable.Rows.Add(RegNew)

                        RegNew = ds.HeaderTable.NewRow
                        RegNew("NumeroMes") = "10"
                        RegNew("NombreMes") = "Octubre"
                        ds.HeaderTable.Rows.Add(RegNew)

                        RegNew = ds.HeaderTable.NewRow
                        RegNew("NumeroMes") = "11"
                        RegNew("NombreMes") = "Noviembre"
                        ds.HeaderTable.Rows.Add(RegNew)

                        RegNew = ds.HeaderTable.NewRow
                        RegNew("NumeroMes") = "12"
                        RegNew("NombreMes") = "Diciembre"
                        ds.HeaderTable.Rows.Add(RegNew)
                        ' One Update after all twelve rows are added writes them in a single pass.
                        ds.Update()
                    Else
                        ' no hace nada, el catálogo ya contiene registros.
                    End If
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End Sub
        ''' <summary>
        ''' Finds or creates the help entry for this catalog and returns its Id. It first checks
        ''' that the book exists with a positive Id; otherwise it returns 0 without searching. An
        ''' existing entry is recognised only by the description "AYUDA-Meses-", and the first match
        ''' wins.
        ''' </summary>
        Public Shared Function GetHelp_Meses() As Integer
            Try
                Dim TabEst As New eBook.BusinessLayer.CLS_Book
                Dim oBook As CLS_BookInfo = TabEst.GetBook(m_BookName)

                If Not oBook Is Nothing AndAlso oBook.Id > 0 Then

                    Dim Help As New CLS_HELP
                    Dim ohelp As New CLS_TabEstInfo
                    ohelp.Description = "AYUDA-Meses-"
                    Dim lst As List(Of CLS_TabEstInfo) = Help.FindBy(ohelp)

                    ' The same ohelp object used as the search filter becomes the new record, so
                    ' its Description carries over to the saved entry.
                    If Not lst Is Nothing AndAlso lst.Count > 0 Then Return lst(0).Id

                    ohelp.Field1 = "NumeroMes"
                    ohelp.Field2 = "NombreMes"
                    ohelp.Header1 = "NumeroMes"
                    ohelp.Header2 = "NombreMes"
                    ohelp.TableName = oBook.HeaderTableName
                    ' Joins the fixed prefix and the book Id: a book with Id 37 gives "AF4-37".
                    ohelp.Code = "AF4" & "-" & oBook.Id.ToString
                    ohelp.Status = LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.CLS_TabEstInfo.eStatus.Activo

                    ' Returns whatever Help.Save returns for the new entry.
                    Return Help.Save(ohelp)
                End If

            Catch ex As Exception
                Throw ex
            End Try
            ' Reached only when the book is missing or its Id is not positive.
            Return 0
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

        Public Function GetTemplateFieldStruct() As eBOOK.BusinessLayer.CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            ' Returns the same collection GetBookStructure uses, so the interface and the book
            ' structure share one field definition.
            Return GetTemplateFieldCollection()
        End Function

#End Region
    End Class

End Namespace
