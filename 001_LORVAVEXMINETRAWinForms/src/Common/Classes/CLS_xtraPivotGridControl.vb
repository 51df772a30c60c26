' Persists DevExpress PivotGridControl layouts as XML files in a Temp folder under the current
' working directory, one file per layout name. The public Save and Restore methods build that name
' with GetLayoutName, then call private overloads that do the file work. Restoring reconciles
' fields so the grid ends with the same FieldName set it had before the file was applied. Failures
' are shown in a message box and reported as False.
Imports DevExpress.XtraPivotGrid
Imports DevExpress.Utils

Namespace Common.Classes
Public Class CLS_xtraPivotGridControl
    Private Function RestoreDevexpressLayout(ByVal LayoutName As String, ByVal pgc As PivotGridControl) As Boolean
        Try
            Dim LayoutsPath As String = System.IO.Path.Combine(System.Environment.CurrentDirectory, "Temp")
            ' The name is lowercased, so names differing only in case share one p<name>.xml file.
            ' This path must match the one SaveDevexpressLayout writes.
            Dim LayoutPath As String = System.IO.Path.Combine(LayoutsPath, String.Format("p{0}.xml", LayoutName.ToLower))

            If System.IO.File.Exists(LayoutPath) Then
                ' Configuracion guardada
                ' Se crean los columnas necesarios que se van a restaurar
                Dim firstcolumns As New List(Of PivotGridField)
                ' Takes a snapshot of the fields defined before the restore, copying only
                ' FieldName, Caption and Visible.
                For Each iColumn As PivotGridField In pgc.Fields
                    firstcolumns.Add(New PivotGridField() With {
                                     .FieldName = iColumn.FieldName,
                                     .Caption = iColumn.Caption,
                                     .Visible = iColumn.Visible})
                Next
                ' Applies the whole saved layout. The field set may then differ from the snapshot,
                ' and the steps below compare the two by FieldName.
                pgc.RestoreLayoutFromXml(LayoutPath, OptionsLayoutBase.FullLayout)

                ' Se crean los columnas despues de la restauracion
                Dim secondcolumns As New List(Of PivotGridField)
                For Each iColumn As PivotGridField In pgc.Fields
                    secondcolumns.Add(New PivotGridField() With {
                                     .FieldName = iColumn.FieldName,
                                     .Caption = iColumn.Caption,
                                     .Visible = iColumn.Visible})
                Next

                ' Se obtienen los columnas que se eliminaron
                Dim deletedcolumns As New List(Of PivotGridField)
                ' Fields present after the restore but not before came only from the file, so they
                ' are queued for removal.
                For Each itemsecondcolumns As PivotGridField In secondcolumns
                    Dim iColumn As PivotGridField = firstcolumns.Find(Function(x) x.FieldName = itemsecondcolumns.FieldName)
                    If iColumn Is Nothing Then
                        deletedcolumns.Add(itemsecondcolumns)
                    End If
                Next

                ' Se obtienen los columnas cuales se han agregado
                Dim addedcolumns As New List(Of PivotGridField)
                ' Fields present before but missing after are queued to be added back. They are
                ' snapshot copies, so only their FieldName, Caption and Visible return.
                For Each itemfirstcolumns As PivotGridField In firstcolumns
                    Dim iColumn As PivotGridField = secondcolumns.Find(Function(x) x.FieldName = itemfirstcolumns.FieldName)
                    If iColumn Is Nothing Then
                        addedcolumns.Add(itemfirstcolumns)
                    End If
                Next

                ' Se eliminan los columnas 
                deletedcolumns.ForEach(Sub(iColumn As PivotGridField)
                                           ' Looks the field up by name in the live collection,
                                           ' because the list holds copies rather than the grid's
                                           ' own objects.
                                           Dim itemcolumn As PivotGridField = pgc.Fields(iColumn.FieldName)
                                           If Not itemcolumn Is Nothing Then
                                               pgc.Fields.Remove(itemcolumn)
                                           End If
                                       End Sub)

                ' Se soportan los columnas 
                addedcolumns.ForEach(Sub(iColumn As PivotGridField)
                                         pgc.Fields.Add(iColumn)
                                     End Sub)
                ' True means a saved file existed and was applied. False means there was no file,
                ' so the grid keeps its current layout.
                Return True
            End If

            Return False

        Catch ex As Exception
            ' After the message, the function ends without a Return and so yields False.
            MessageBox.Show("RestoreDevexpressLayout" & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Creates the Temp folder if it is missing and overwrites p&lt;name&gt;.xml with the full
    ''' layout. It returns True on success, or False after showing an error.
    ''' </summary>
    Private Function SaveDevexpressLayout(ByVal LayoutName As String, ByVal pgc As PivotGridControl) As Boolean
        Try
            Dim LayoutsPath As String = System.IO.Path.Combine(System.Environment.CurrentDirectory, "Temp")
            If Not System.IO.Directory.Exists(LayoutsPath) Then
                System.IO.Directory.CreateDirectory(LayoutsPath)
            End If
            Dim LayoutPath As String = System.IO.Path.Combine(LayoutsPath, String.Format("p{0}.xml", LayoutName.ToLower))

            pgc.SaveLayoutToXml(LayoutPath, OptionsLayoutBase.FullLayout)
            Return True
        Catch ex As Exception
            MessageBox.Show(String.Format("SaveDevexpressLayout: {0}", ex.Message))
        End Try
    End Function

    ''' <summary>
    ''' A blank BaseName skips the restore and returns False, because the function ends without a
    ''' Return.
    ''' </summary>
    Public Function RestoreDevexpressLayout(BaseName As String, ExtraValues As String, pgc As PivotGridControl) As Boolean
        If Not String.IsNullOrWhiteSpace(BaseName) Then
            Return RestoreDevexpressLayout(GetLayoutName(BaseName, ExtraValues), pgc)
        End If
    End Function

    ''' <summary>
    ''' A blank BaseName skips saving and returns False.
    ''' </summary>
    Public Function SaveDevexpressLayout(BaseName As String, ExtraValues As String, pgc As PivotGridControl) As Boolean
        If Not String.IsNullOrWhiteSpace(BaseName) Then
            Return SaveDevexpressLayout(GetLayoutName(BaseName, ExtraValues), pgc)
        End If
    End Function

    Public Shared Function GetLayoutName(BaseName As String, ExtraValues As String) As String
        ' The base name is trimmed and stripped of underscores before RemoveSpecialCharacters. A
        ' blank name becomes empty, and the result then starts with an underscore.
        Dim NameWOspaces As String = If(String.IsNullOrWhiteSpace(BaseName), String.Empty, LORVAVEX.EVRERA.Funciones.RemoveSpecialCharacters(BaseName.Trim.Replace("_", String.Empty)))
        Dim ExtraValuesWOSpaces As String = If(String.IsNullOrWhiteSpace(ExtraValues), String.Empty, LORVAVEX.EVRERA.Funciones.RemoveSpecialCharacters(ExtraValues.Trim))

        ' Only one underscore is trimmed from each end. For example, a cleaned value of "_"
        ' becomes "" and adds nothing, while "__x__" becomes "_x_".
        If ExtraValuesWOSpaces.StartsWith("_") Then ExtraValuesWOSpaces = ExtraValuesWOSpaces.Substring(1, ExtraValuesWOSpaces.Length - 1)
        If ExtraValuesWOSpaces.EndsWith("_") Then ExtraValuesWOSpaces = ExtraValuesWOSpaces.Substring(0, ExtraValuesWOSpaces.Length - 1)

        Dim layoutName As New Text.StringBuilder

        ' Joins base name, current login and project code with underscores. The extra values
        ' follow after one more underscore only when they are not blank.
        layoutName.AppendFormat("{0}_{1}_{2}", NameWOspaces, LORVAVEX.EVRERA.GLOBAL.gUsuario.Login, LORVAVEX.EVRERA.GLOBAL.CONFIG.ProjectCode)
        If Not String.IsNullOrWhiteSpace(ExtraValuesWOSpaces) Then layoutName.AppendFormat("_{0}", ExtraValuesWOSpaces)

        Return layoutName.ToString
    End Function
End Class
End Namespace
