Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBook.BusinessLayer.InternalBooks

    ''' <summary>
    ''' What the small catalog books (years, account types, movement types ...) share: their header
    ''' fields, their help entry and their first rows. Same steps as CLS_MesesBAL.
    ''' </summary>
    Friend Module ModCatalogBooks

        ''' <summary>
        ''' A header field of a catalog book; BaseField is the search order (0 = not searched).
        ''' </summary>
        Friend Function HeaderField(ByVal FieldName As String, ByVal Description As String, ByVal FieldType As String, ByVal BaseField As Integer, ByVal Position As Integer) As CLS_Template_Fields
            Dim tf As New CLS_Template_Fields
            With tf
                .BaseField = BaseField
                .Coord_X = 5
                .Coord_Y = 25 + Position * 20
                .Description = Description
                .FieldName = FieldName
                .FieldType = FieldType
                .Hide = False
                .isMandatory = (BaseField = 1)
                .Length = 50
                .Letter = ""
                .Read_Only = False
                .SectionType = "E"
                .TabIndex = 10 + Position * 5
                .Unique = (BaseField = 1)
                .Width = If(FieldType = "TEXTO", 400, 112)
            End With
            Return tf
        End Function

        ''' <summary>
        ''' Id of the help "AYUDA-" + BookName + "-" over the book's header table, created on first
        ''' use; 0 when the book is not registered.
        ''' </summary>
        Friend Function GetOrCreateHelp(ByVal BookName As String, ByVal Field1 As String, ByVal Field2 As String) As Integer
            Dim oBook As CLS_BookInfo = New eBook.BusinessLayer.CLS_Book().GetBook(BookName)
            If oBook Is Nothing OrElse oBook.Id <= 0 Then Return 0
            Dim Help As New CLS_HELP
            Dim oHelp As New CLS_TabEstInfo With {.Description = String.Format("AYUDA-{0}-", BookName)}
            Dim lst As List(Of CLS_TabEstInfo) = Help.FindBy(oHelp)
            If lst IsNot Nothing AndAlso lst.Count > 0 Then Return lst(0).Id
            oHelp.Field1 = Field1
            oHelp.Field2 = Field2
            oHelp.Header1 = Field1
            oHelp.Header2 = Field2
            oHelp.TableName = oBook.HeaderTableName
            oHelp.Code = "AF4" & "-" & oBook.Id.ToString
            oHelp.Status = CLS_TabEstInfo.eStatus.Active
            Return Help.Save(oHelp)
        End Function

        ''' <summary>
        ''' Writes the given rows (values in the order of Columns) only when the book's header table
        ''' has no live rows; a book without header table is skipped.
        ''' </summary>
        Friend Sub SeedWhenEmpty(ByVal BookName As String, ByVal Columns As String(), ByVal Rows As Object()())
            Dim ds As New CLS_BookDataset(BookName, "num_doc > 0")
            If ds.HeaderTable Is Nothing OrElse ds.HeaderTable.Rows.Count > 0 Then Return
            For Each values As Object() In Rows
                Dim row As DataRow = ds.HeaderTable.NewRow
                For i As Integer = 0 To Columns.Length - 1
                    row(Columns(i)) = values(i)
                Next
                ds.HeaderTable.Rows.Add(row)
            Next
            ds.Update()
        End Sub

    End Module

End Namespace
