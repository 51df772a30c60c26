' Manages the internal book that stores tree (organigram) configurations. It validates a
' configuration and saves it through a data-layer object, and it also describes the book's own
' header template. Save is the central path: it validates the configuration and makes sure the
' parent-reference field exists in the target book's template, creating that field and a matching
' help lookup when absent. It then inserts or updates the configuration row, and wipes and
' re-saves its field rows through CLS_BookTreeStructField. Errors are written to the console and
' rethrown with the failing method's name as a prefix.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects

Namespace eBook.BusinessLayer.InternalBooks
Public Class CLS_BookTreeStructCfg
    Inherits CLS_InternalBook
    Implements IInternalBook

    Private Const m_BookName As String = "TreeStructCfg_Sist"
    Private Const m_BookDescription As String = "Configuracion de Arboles"

    ''' <summary>
    ''' Single data-layer instance behind GetEntityObject, Save, Delete, FindBy and the tree and
    ''' report queries. ConnectionString reads and writes its value.
    ''' </summary>
    Private m_TreeConfigDAL As New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_BookTreeStructCfg
    Private Const m_Version As String = "4.0.9.2"
    Public Const m_FixedTableName As Boolean = True

    Public Sub New()
        m_TreeConfigDAL = New LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_BookTreeStructCfg
    End Sub

    Public ReadOnly Property BookName As String Implements IInternalBook.BookName
        Get
            Return m_BookName
        End Get
    End Property

    Public ReadOnly Property BookDescription As String Implements IInternalBook.BookDescription
        Get
            Return m_BookDescription
        End Get
    End Property

    ''' <summary>
    ''' Only m_TreeConfigDAL receives this value. The book, template-field, template, help and
    ''' tree-field objects created in Save and GetorCreateParentFieldHelp are not handed it.
    ''' </summary>
    Public Property ConnectionString As String
        Get
            Return m_TreeConfigDAL.ConnectionString
        End Get
        Set(value As String)
            m_TreeConfigDAL.ConnectionString = value
        End Set
    End Property

    ''' <summary>
    ''' GetEntityObject and Delete pass straight through to m_TreeConfigDAL with no checks here.
    ''' </summary>
    Public Function GetEntityObject(Id As Integer) As CLS_BookTreeStructCfgInfo
        Return m_TreeConfigDAL.GetEntityObject(Id)
    End Function

    ''' <summary>
    ''' Returns the configuration Id, new or existing, after persisting. If TreeCfg is Nothing the
    ''' body is skipped and the function returns Integer's default, 0. Any failure, including
    ''' validation, surfaces as a new Exception with a prefixed message. For example, a missing Code
    ''' gives "CLS_BookTreeStructCfg.Save: CLS_BookTreeStructCfg.ConfigurationIsValid: Debe
    ''' especificar la clave del organigrama."
    ''' </summary>
    Public Function Save(TreeCfg As CLS_BookTreeStructCfgInfo) As Integer
        Try
            If TreeCfg IsNot Nothing Then
                With TreeCfg
                    ' ConfigurationIsValid returns True or throws. Passing it guarantees BookId >
                    ' 0 and a non-empty FieldCfg, which GetorCreateParentFieldHelp depends on.
                    If ConfigurationIsValid(TreeCfg) Then

                        Dim bll As New CLS_Book
                        ' The book supplies the TemplateId of the template where the parent field
                        ' must live.
                        Dim bkInfo As CLS_BookInfo = bll.GetBook(.BookId)
                        'Antes de guardar, debo checar si el campo documento Padre se encuentra ya definido dentro del Book, si no es así lo debo crear primero.
                        Dim parentField As New CLS_Template_Fields
                        ' Inside this inner With the leading dot refers to parentField, so TreeCfg
                        ' is named explicitly where its values are needed.
                        With parentField
                            .TemplateId = bkInfo.TemplateId
                            .FieldName = TreeCfg.ParentFieldName
                            .SectionType = "E"c
                            .FieldType = "NUMERO"
                            ' parentField serves as the search example with only these four
                            ' properties set. The layout properties are filled in only when
                            ' nothing is found, and then that same object is saved as the new
                            ' field.
                            Dim TemplateList As CLS_Template_Field_Collection = CLS_Template_Fields.FindBy(parentField)
                            If TemplateList Is Nothing OrElse TemplateList.Count = 0 Then
                                .Coord_X = 505
                                .Coord_Y = 5
                                .DefaultValue = "0"
                                .Description = "Documento Padre"
                                ' The help is created or looked up before the field is saved, so
                                ' the new field can carry its Id.
                                .HelpId = GetorCreateParentFieldHelp(TreeCfg)
                                .Hide = True
                                .isMandatory = False
                                .Letter = "XX"
                                .Read_Only = False
                                .TabIndex = 0
                                .Save()

                                'Agregamos el Nuevo campo al plantillas del Id Involucrado para que lo incluya en los catalogos/libros vinculados
                                'En caso de que el book de Organigrama pertenesca a un grupo podrían pasar que en todo el grupo haya libros/catalogos que 
                                'Están ligados por este libro
                                Dim tmpl As New LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.CLS_Template(.TemplateId)
                                ' Runs only after the new field has been saved, so the template's
                                ' related books are checked against a structure that already
                                ' contains it.
                                tmpl.CheckRelatedBookStruct()

                            End If
                        End With

                        'Aquí debo insertar/actualizar el arbol
                        If .Id = 0 Then
                            ' An Id of 0 marks a new configuration. The Id returned by Insert is
                            ' written back onto TreeCfg, so the field rows below and the caller
                            ' both see it.
                            .Id = m_TreeConfigDAL.Insert(TreeCfg)
                        Else
                            m_TreeConfigDAL.Update(TreeCfg)
                        End If

                        'Limpiamos los campos de la configuracion y volvemos a guardar.
                        LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_BookTreeStructFields.ClearPreviousFields(.Id)
                        If .FieldCfg IsNot Nothing AndAlso .FieldCfg.Count > 0 Then
                            'Almacenamos cada batch
                            For Each fld As CLS_BookTreeStructFieldInfo In .FieldCfg
                                ' TreeCfgId must be set before each save because
                                ' CLS_BookTreeStructField validation rejects a TreeCfgId of 0 or
                                ' less. For a new configuration it only becomes valid after the
                                ' Insert above.
                                fld.TreeCfgId = .Id
                                CLS_BookTreeStructField.Save(fld)
                            Next
                        End If
                        Return .Id
                    End If
                End With
            End If
        Catch ex As Exception
            ' The new exception keeps only the message text. The original exception's type and
            ' stack trace are not attached.
            Dim strMsg As String = String.Format("CLS_BookTreeStructCfg.Save: {0}", ex.Message)
            Console.WriteLine(strMsg)
            Throw New Exception(strMsg)
        End Try
    End Function

    Public Function Delete(Id As Integer) As Boolean
        Return m_TreeConfigDAL.Delete(Id)
    End Function

    ''' <summary>
    ''' Returns the Id of the help record tied to the parent field, reusing one whose Description
    ''' matches and otherwise inserting a new one. Throws if FieldCfg is missing or empty. Save
    ''' calls it only after validation has ensured FieldCfg is non-empty.
    ''' </summary>
    Private Function GetorCreateParentFieldHelp(TreeConfiguration As CLS_BookTreeStructCfgInfo) As Integer
        Dim result As Integer = 0
        If TreeConfiguration IsNot Nothing AndAlso TreeConfiguration.FieldCfg IsNot Nothing AndAlso TreeConfiguration.FieldCfg.Count > 0 Then
            Dim bll As New CLS_Book
            Dim bkInfo As CLS_BookInfo = bll.GetBook(TreeConfiguration.BookId)
            ' The description is "Ayuda-PId" plus at most the first 20 characters of the book name
            ' (Mid is 1-based). A name of "Organigrama General Corporativo" gives
            ' "Ayuda-PIdOrganigrama General ", keeping the trailing space. Books whose names share
            ' their first 20 characters therefore share one help.
            Dim HelpDescription As String = String.Format("Ayuda-PId{0}", Mid(bkInfo.Name, 1, 20))
            Dim dalHelp As New LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.CLS_HELP
            'Antes de crear la ayuda, debemos checar si esta existe.
            Dim helpInfo As New CLS_TabEstInfo With {.Description = HelpDescription}
            Dim lstHelp As List(Of CLS_TabEstInfo) = dalHelp.FindBy(helpInfo)
            If lstHelp IsNot Nothing AndAlso lstHelp.Count > 0 Then
                ' When several helps match, the first one in the returned list is used.
                result = lstHelp(0).Id
            Else
                ' Up to three columns are copied from FieldCfg in list order. A one-field
                ' configuration fills only Field1/Header1, and a fourth or later field never
                ' appears in the help.
                helpInfo.Code = String.Format("AF4-{0}", TreeConfiguration.BookId)
                helpInfo.Field1 = TreeConfiguration.FieldCfg(0).FieldName
                helpInfo.Header1 = TreeConfiguration.FieldCfg(0).FieldDescription
                If TreeConfiguration.FieldCfg.Count > 1 Then
                    helpInfo.Field2 = TreeConfiguration.FieldCfg(1).FieldName
                    helpInfo.Header2 = TreeConfiguration.FieldCfg(1).FieldDescription
                End If

                If TreeConfiguration.FieldCfg.Count > 2 Then
                    helpInfo.Field3 = TreeConfiguration.FieldCfg(2).FieldName
                    helpInfo.Header3 = TreeConfiguration.FieldCfg(2).FieldDescription
                End If

                helpInfo.Status = 1
                helpInfo.TableName = bkInfo.HeaderTableName
                ' Insert's return value becomes the result, which Save stores as the new field's
                ' HelpId.
                result = dalHelp.Insert(helpInfo)
            End If
        Else
            Throw New Exception("No recibí los parámetros necesarios para ejecutar esta función.")
        End If
        Return result
    End Function


    ''' <summary>
    ''' Returns True or throws, and a Nothing argument skips every check and returns True. The
    ''' checks run in the order Code, Title, BookId, ParentFieldName, FieldCfg, so only the first
    ''' missing item is reported.
    ''' </summary>
    Private Function ConfigurationIsValid(TreeCfg As CLS_BookTreeStructCfgInfo) As Boolean
        Try
            If TreeCfg IsNot Nothing Then
                With TreeCfg
                    If String.IsNullOrEmpty(.Code) Then Throw New Exception("Debe especificar la clave del organigrama.")
                    If String.IsNullOrEmpty(.Title) Then Throw New Exception("Debe especificar el titulo a utilizar en el organigrama.")
                    If .BookId <= 0 Then Throw New Exception("Debe especificar el book al cual pertenece esta configuración.")
                    If String.IsNullOrEmpty(.ParentFieldName) Then Throw New Exception("Debe especificar el nombre del campo que usará el organigrama para poder relacionar con los elementos padres.")
                    If .FieldCfg Is Nothing OrElse .FieldCfg.Count = 0 Then Throw New Exception("Debe especificar la configuración de los campos del organigrama.")

                End With
            End If
            Return True
        Catch ex As Exception
            Dim strMsg As String = String.Format("CLS_BookTreeStructCfg.ConfigurationIsValid: {0}", ex.Message)
            Console.WriteLine(strMsg)
            Throw New Exception(strMsg)
        End Try
    End Function

    ''' <summary>
    ''' FindBy, GetSimpleTreeView, UpdateTreeHierarchy, GetSimpleReport and GetSimpleHelpTable hand
    ''' their arguments straight to m_TreeConfigDAL without validation here.
    ''' </summary>
    Public Function FindBy(TreeCfgInfo As CLS_BookTreeStructCfgInfo) As List(Of CLS_BookTreeStructCfgInfo)
        Return m_TreeConfigDAL.FindBy(TreeCfgInfo)
    End Function

    Public Function GetSimpleTreeView(BookId As Integer, ParentFieldName As String, FieldCfg As List(Of CLS_BookTreeStructFieldInfo)) As DataTable
        Return m_TreeConfigDAL.GetSimpleTreeView(BookId, ParentFieldName, FieldCfg)
    End Function

    Public Function UpdateTreeHierarchy(BookId As Integer, ParentFieldName As String, Rows() As DataRow) As Boolean
        Return m_TreeConfigDAL.UpdateTreeHierarchy(BookId, ParentFieldName, Rows)
    End Function

    Public Function GetSimpleReport() As DataTable
        Return m_TreeConfigDAL.GetSimpleReport()
    End Function

    Public Function GetSimpleHelpTable() As DataTable
        Return m_TreeConfigDAL.GetSimpleHelpTable()
    End Function

    Public ReadOnly Property Version As String Implements IInternalBook.Version
        Get
            Return m_Version
        End Get
    End Property

    Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Builds a new collection on every call, describing the 13 header-section ("E") fields of this
    ''' configuration book, one for each stored property. They sit in one column at Coord_X 5, each
    ''' 20 units below the last from Coord_Y 5 to 245, with TabIndex rising in the same order. Only
    ''' BookId is not read-only. Nothing is saved here.
    ''' </summary>
    Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct

        Dim result As CLS_Template_Field_Collection = Nothing

        Try
            Dim collection As New CLS_Template_Field_Collection
            Dim fld As CLS_Template_Fields

            fld = New CLS_Template_Fields
            With fld
                .Coord_X = 5
                .Coord_Y = 5
                .Description = "Id del book"
                .FieldName = "BookId"
                .FieldType = "NUMERO"
                .isMandatory = True
                ' Letter is "A" for BookId and B through J for the later numeric fields in order,
                ' while Code, Title and ParentFieldName get an empty Letter.
                .Letter = "A"
                .Read_Only = False
                .SectionType = "E"c
                .TabIndex = 0
            End With
            collection.Add(fld)

            fld = New CLS_Template_Fields
            With fld
                .Coord_X = 5
                .Coord_Y = 25
                .Description = "Clave"
                .FieldName = "Code"
                .FieldType = "CLAVE"
                .isMandatory = True
                .Length = 50
                .Letter = ""
                .Read_Only = True
                .SectionType = "E"c
                .TabIndex = 4
            End With
            collection.Add(fld)

            fld = New CLS_Template_Fields
            With fld
                .Coord_X = 5
                .Coord_Y = 45
                .Description = "Titulo"
                .FieldName = "Title"
                .FieldType = "TEXTO"
                .isMandatory = True
                .Length = 50
                .Letter = ""
                .Read_Only = True
                .SectionType = "E"c
                .TabIndex = 8
            End With
            collection.Add(fld)

            fld = New CLS_Template_Fields
            With fld
                .Coord_X = 5
                .Coord_Y = 65
                .Description = "Campo Padre"
                .FieldName = "ParentFieldName"
                .FieldType = "CLAVE"
                .isMandatory = True
                .Length = 50
                .Letter = ""
                .Read_Only = True
                .SectionType = "E"c
                .TabIndex = 12
            End With
            collection.Add(fld)


            fld = New CLS_Template_Fields
            With fld
                .Coord_X = 5
                .Coord_Y = 85
                .Description = "Permitir nuevos"
                .FieldName = "AllowAddNew"
                .FieldType = "NUMERO"
                .isMandatory = True
                .Length = 50
                .Letter = "B"
                .Read_Only = True
                .SectionType = "E"c
                .TabIndex = 16
            End With
            collection.Add(fld)

            fld = New CLS_Template_Fields
            With fld
                .Coord_X = 5
                .Coord_Y = 105
                .Description = "Permitir editar"
                .FieldName = "AllowEdit"
                .FieldType = "NUMERO"
                .isMandatory = True
                .Length = 50
                .Letter = "C"
                .Read_Only = True
                .SectionType = "E"c
                .TabIndex = 20
            End With
            collection.Add(fld)

            fld = New CLS_Template_Fields
            With fld
                .Coord_X = 5
                .Coord_Y = 125
                .Description = "Permitir Exportar"
                .FieldName = "AllowExportExcel"
                .FieldType = "NUMERO"
                .isMandatory = True
                .Length = 50
                .Letter = "D"
                .Read_Only = True
                .SectionType = "E"c
                .TabIndex = 24
            End With
            collection.Add(fld)

            fld = New CLS_Template_Fields
            With fld
                .Coord_X = 5
                .Coord_Y = 145
                .Description = "Permitir Mover"
                .FieldName = "AllowMoveTree"
                .FieldType = "NUMERO"
                .isMandatory = True
                .Length = 50
                .Letter = "E"
                .Read_Only = True
                .SectionType = "E"c
                .TabIndex = 28
            End With
            collection.Add(fld)

            fld = New CLS_Template_Fields
            With fld
                .Coord_X = 5
                .Coord_Y = 165
                .Description = "Permitir Vista Previa"
                .FieldName = "AllowPrintPreview"
                .FieldType = "NUMERO"
                .isMandatory = True
                .Length = 50
                .Letter = "F"
                .Read_Only = True
                .SectionType = "E"c
                .TabIndex = 32
            End With
            collection.Add(fld)

            fld = New CLS_Template_Fields
            With fld
                .Coord_X = 5
                .Coord_Y = 185
                .Description = "Permitir Elimina"
                .FieldName = "AllowDelete"
                .FieldType = "NUMERO"
                .isMandatory = True
                .Length = 50
                .Letter = "G"
                .Read_Only = True
                .SectionType = "E"c
                .TabIndex = 34
            End With
            collection.Add(fld)


            fld = New CLS_Template_Fields
            With fld
                .Coord_X = 5
                .Coord_Y = 205
                .Description = "Book categoria"
                .FieldName = "BookCategoryId"
                .FieldType = "NUMERO"
                .isMandatory = True
                .Length = 50
                .Letter = "H"
                .Read_Only = True
                .SectionType = "E"c
                .TabIndex = 36
            End With
            collection.Add(fld)

            fld = New CLS_Template_Fields
            With fld
                .Coord_X = 5
                .Coord_Y = 225
                .Description = "Es un Book de catalago contable"
                .FieldName = "IsAccountingCatalog"
                .FieldType = "NUMERO"
                .isMandatory = True
                .Length = 50
                .Letter = "I"
                .Read_Only = True
                .SectionType = "E"c
                .TabIndex = 37
            End With
            collection.Add(fld)

            fld = New CLS_Template_Fields
            With fld
                .Coord_X = 5
                .Coord_Y = 245
                .Description = "Cantidad de caracteres para la cuenta."
                ' CaracteresCuenta is the only field in this set with a DefaultValue.
                .DefaultValue = 10
                .FieldName = "CaracteresCuenta"
                .FieldType = "NUMERO"
                .isMandatory = True
                .Length = 50
                .Letter = "J"
                .Read_Only = True
                .SectionType = "E"c
                .TabIndex = 40
            End With
            collection.Add(fld)


            result = collection

        Catch ex As Exception
            Console.WriteLine(String.Format("CLS_BookTreeStructCfg.GetTemplateFieldStruct: {0}", ex.Message))
            ' Throw ex rethrows the same exception object after logging, which in VB restarts its
            ' stack trace at this line.
            Throw ex
        End Try

        Return result

    End Function


End Class
End Namespace
