' Lets the user drag field types from a navigation bar onto a tab page, where each drop creates a
' header field control. MouseDown records the link under the pointer and the press point, and
' MouseMove starts a copy drag only once the pointer has moved past the system drag size.
' DragEnter accepts only navigation-bar link data, and DragDrop builds the field with an unused
' description number and, for numeric fields, the next free letter code. Activation does its setup
' once, loading the template by id or creating an empty one.
#Region " Option Definition "

Option Explicit On
Option Strict Off

#End Region

#Region " Imports Insert "

Imports DevExpress.XtraNavBar
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Core.BusinessLayerProcnasa
Imports LORVAVEX.MINETRA.WinForms.eBook.Controls

#End Region

Namespace eBook.Forms
Public Class xEBC100014

#Region " Constant Region "

    ''' <summary>
    ''' Prefix of generated field names such as "Descripcion_3", which ValidateMaxControlId compares
    ''' against.
    ''' </summary>
    Const DESCRIPTIONCONTROLNAME As String = "Descripcion"
    ''' <summary>
    ''' Compared case-insensitively with the dropped link's caption and with existing fields and
    ''' grid columns to pick out numeric fields.
    ''' </summary>
    Const NUMERICFIELDTYPE As String = "Numero"

#End Region

#Region " Attribute Region "

    ''' <summary>
    ''' Set on a mouse press over a link and cleared on a press anywhere else, so a null value
    ''' blocks any drag.
    ''' </summary>
    Dim DragLink As NavBarItemLink
    Dim StartPoint As Point
    ''' <summary>
    ''' Carried between drops and moved past taken numbers by ValidateMaxControlId before each new
    ''' field gets it.
    ''' </summary>
    Dim MaxControlId As Integer

#End Region

#Region " Accessor "

    Public Property TemplateId() As Integer

    Public Property Template() As CLS_Template

    Public Property IsView() As Boolean

#End Region

#Region " Methods Region "

#Region " Private "

    ''' <summary>
    ''' The bStart check makes the setup run only on the first activation, and bEnableEvents stops
    ''' it re-entering while Show raises events.
    ''' </summary>
    Private Sub xEBC100013_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        If Not bStart Then Return
        bStart = False

        With Me
            If Not bEnableEvents Then Return
            bEnableEvents = False

            Cursor = Cursors.WaitCursor

            FormNameBarStaticItem.Caption = .Name

            Try

                Show()

                ' Loads by id only when no template was assigned and the id is positive, so after
                ' a successful run Template is not Nothing.
                If Template Is Nothing AndAlso TemplateId > 0 Then

                    Template = New CLS_Template(TemplateId)

                End If

                If Template Is Nothing Then

                    Template = New CLS_Template()

                End If

            Catch ex As Exception

                MessageBox.Show(String.Format("xEBC100013_Activated: {0}", ex.Message))
            Finally
                ' Runs on success or error, so events and the cursor are always restored.
                SetProgramMessage("")
                bEnableEvents = True
                Cursor = Cursors.Default
            End Try

        End With

    End Sub

    Private Sub FieldsNavBarControl_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FieldsNavBarControl.MouseDown
        Dim HitInfo As NavBarHitInfo = CType(sender, NavBarControl).CalcHitInfo(New Point(e.X, e.Y))
        DragLink = Nothing
        If Not HitInfo.Link Is Nothing Then
            DragLink = HitInfo.Link
            StartPoint = New Point(e.X, e.Y)
        End If
    End Sub

    Private Sub FieldsNavBarControl_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles FieldsNavBarControl.MouseMove
        If e.Button = MouseButtons.Left AndAlso ShouldStartDrag(e.X, e.Y) Then
            Dim NavigationPane As NavBarControl = CType(sender, NavBarControl)
            NavigationPane.DoDragDrop(DragLink, DragDropEffects.Copy)
        End If
    End Sub

    Private Function ShouldStartDrag(ByVal x As Integer, ByVal y As Integer) As Boolean
        ' For example, with a 4 by 4 drag size and a press at (10,10), a move to (15,10) starts
        ' the drag because 5 is greater than 4.
        Return DragLink IsNot Nothing AndAlso (Math.Abs(StartPoint.X - x) > SystemInformation.DragSize.Width OrElse Math.Abs(StartPoint.Y - y) > SystemInformation.DragSize.Height)
    End Function

    Private Sub PrincipalXtraTabPage_DragDrop(sender As Object, e As DragEventArgs) Handles PrincipalXtraTabPage.DragDrop
        Dim Link As NavBarItemLink = CType(e.Data.GetData(GetType(NavBarItemLink)), NavBarItemLink)
        MaxControlId = ValidateMaxControlId()
        Dim Archivo As New BuildHeaderFieldXtraUserControl(IsView)
        Archivo.Id = 0
        Archivo.MaxControlId = MaxControlId
        Archivo.FieldType = Link.Caption
        ' A numeric field must get a letter code, and when none is left the drop ends before any
        ' control is added.
        If String.Compare(Archivo.FieldType, NUMERICFIELDTYPE, True) = 0 Then
            Dim Letter As String = GetNextLetter()
            If String.IsNullOrEmpty(Letter) Then
                MessageBox.Show("No podrá guardar este campo debido a que ya superó el numero máximo de campos numéricos.", "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            Else
                Archivo.Letter = Letter
            End If
        End If
        ' The drop point is converted from screen coordinates to the target page's client
        ' coordinates.
        Archivo.AddControl(CType(sender, Control), CType(sender.PointToClient(Control.MousePosition), Point))
        MaxControlId += 1
    End Sub

    Private Sub PrincipalXtraTabPage_DragEnter(sender As Object, e As DragEventArgs) Handles PrincipalXtraTabPage.DragEnter
        If e.Data.GetDataPresent(GetType(NavBarItemLink)) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' This passes over the header fields, bumping the counter each time a field is already
    ''' named "Descripcion_&lt;counter&gt;", until a whole pass finds no such field.
    ''' </summary>
    Private Function ValidateMaxControlId() As Integer
        ' Passes repeat because the counter can move onto a name checked earlier in the same pass:
        ' with fields named _3 then _2 and a counter of 2, pass one ends at 3, pass two at 4, and
        ' pass three finds nothing. Each control on the pages must cast to the header field
        ' control type.
        Dim Found As Boolean = True
        Do While Found
        Found = False
        For Each ItemTabPage As DevExpress.XtraTab.XtraTabPage In HeaderXtraTabControl.TabPages
            For Each ControlUser As CLS_CoreUserControl In ItemTabPage.Controls
                If String.Compare(CType(ControlUser, BuildHeaderFieldXtraUserControl).FieldName, String.Format("{0}_{1}", DESCRIPTIONCONTROLNAME, MaxControlId), True) = 0 Then
                    MaxControlId += 1
                    Found = True
                End If
            Next
        Next
        Loop
        Return MaxControlId
    End Function

    Private Function GetNextLetter() As String
        ' This empty result is what callers get after an exception, and DragDrop treats it like
        ' running out of codes.
        GetNextLetter = ""
        Try
            Dim ArchivoNumericos As New ArrayList
            For Each TabPage As DevExpress.XtraTab.XtraTabPage In HeaderXtraTabControl.TabPages
                For Each ControlUser As CLS_CoreUserControl In TabPage.Controls
                    With CType(ControlUser, BuildHeaderFieldXtraUserControl)
                        If String.Compare(.FieldType, NUMERICFIELDTYPE, True) = 0 Then
                            ' A one-letter code gets a leading space so that every code has two
                            ' characters and the highest code sorts last.
                            ArchivoNumericos.Add(IIf(.Letter.Length < 2, " " & .Letter, .Letter))
                        End If
                    End With
                Next
            Next
            For Each col As CLS_DetailGridColumn In DetailGridView.Columns
                With col
                    If String.Compare(.FieldType, NUMERICFIELDTYPE, True) = 0 Then
                        ArchivoNumericos.Add(IIf(.Letter.Length < 2, " " & .Letter, .Letter))
                    End If
                End With
            Next
            If ArchivoNumericos.Count > 0 Then
                ArchivoNumericos.Sort()
                Dim LastItemAsString As String = CType(ArchivoNumericos.Item(ArchivoNumericos.Count - 1), String)
                Dim ArrayLetters() As Char = LastItemAsString.ToCharArray()
                ' Adds one to the second character: " C" gives "D", " Z" rolls over to "AA", and
                ' "AZ" rolls over to "BA".
                ArrayLetters(1) = Chr(Asc(ArrayLetters(1)) + 1)
                If ArrayLetters(1) > "Z" Then
                    If ArrayLetters(0) = " " Then
                        ArrayLetters(0) = "A"
                    Else
                        ArrayLetters(0) = Chr(Asc(ArrayLetters(0)) + 1)
                    End If
                    ArrayLetters(1) = "A"
                End If
                ' After "ZZ" the first character passes "Z", and Nothing tells DragDrop that no
                ' numeric code is left.
                If ArrayLetters(0).ToString.Trim > "Z" Then
                    Return Nothing
                Else
                    Return CType(ArrayLetters(0) & ArrayLetters(1), String).ToString.Trim
                End If
            Else
                ' With no numeric fields in the header or the grid, the first code is "A".
                Return "A"
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("GetNextLetter({0}): {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

#End Region

#End Region

End Class
End Namespace
