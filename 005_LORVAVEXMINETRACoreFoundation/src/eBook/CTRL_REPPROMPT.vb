' Builds one block in a vertical stack of report-prompt controls inside a host panel, driven by a
' DataRow that describes a book. The constructor only stores the host panel, the row, the book
' lookup table and the Id and parent Id, so addControl must run afterwards to place and fill the
' block. addControl places the block under the blocks already stacked, sets its captions and
' creates up to five CTRL_SELPROMPT selectors from the book's template configuration. It then
' hides itself if no selector is showing and adds itself to the host. When a selector raises
' My_AffectSonsEvent, its text is copied into the matching selectors of every block whose
' CtrlPadre equals this block's Id.
Imports System.Windows.Forms

Namespace eBook
Public Class CTRL_REPPROMPT
    Private pnlAreatrabajo_ As Panel
    ''' <summary>
    ''' Source row; the code reads its IDBOOK, PROMPT, ANTERIOR and PROMPT1 to PROMPT5 columns.
    ''' </summary>
    Private Row_ As DataRow
    ''' <summary>
    ''' Lookup table matched on CVE_BLOQ, which supplies the DES_BLOQ caption.
    ''' </summary>
    Private dtBooks_ As DataTable
    ''' <summary>
    ''' Id of the block whose selectors push their text into this block; compared against ctrlId_ in
    ''' AffectSonsEvent.
    ''' </summary>
    Private ctrlPadre_ As Integer
    Private ctrlId_ As Integer = 0
    Public Sub New(ByVal pnlAreatrabajo As Panel, ByVal Row As DataRow, ByVal dtBooks As DataTable, ByVal Id As Integer, ByVal IdPadre As Integer)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        pnlAreatrabajo_ = pnlAreatrabajo
        Row_ = Row
        dtBooks_ = dtBooks
        ctrlId_ = Id
        ctrlPadre_ = IdPadre
    End Sub

    Public Property CtrlPadre() As Integer
        Get
            Return ctrlPadre_
        End Get
        Set(ByVal value As Integer)
            ctrlPadre_ = value
        End Set
    End Property

    Public Property Id() As Integer
        Get
            Return ctrlId_
        End Get
        Set(ByVal value As Integer)
            ctrlId_ = value
        End Set
    End Property

    '<Propiedad: idBook / Lectura>
    Public ReadOnly Property idBook() As Integer
        Get
            ' Assigning Nothing to an Integer gives 0, so a missing row or a DBNull IDBOOK reads
            ' as 0.
            idBook = Nothing
            If Row_ IsNot Nothing Then
                If Not IsDBNull(Row_("IDBOOK")) Then
                    idBook = Row_("IDBOOK")
                End If
            End If
        End Get
    End Property
    '</Propiedad: idBook / Lectura>

    '<Función: addControl>
    Public Sub addControl()
        Try
            If pnlAreatrabajo_ IsNot Nothing Then
                If Row_ IsNot Nothing Then
                    ' This block is not yet in the host, so its Y is the sum of the earlier
                    ' blocks' heights: blocks of 40 and 0 give Y = 40.
                    Me.Location = New Point(0, getNextLocation())
                    If dtBooks_ IsNot Nothing Then
                        If dtBooks_.Rows.Count > 0 AndAlso Not IsDBNull(Row_("IDBOOK")) Then
                            ' The IDBOOK value is joined straight into the filter, e.g. "CVE_BLOQ
                            ' = 7", and only the first match is used.
                            Dim rwBooks As DataRow() = dtBooks_.Select("CVE_BLOQ = " & Row_("IDBOOK"), "", DataViewRowState.CurrentRows)
                            If rwBooks.Length > 0 Then
                                lblTable.Text = rwBooks(0)("DES_BLOQ").ToString.Trim
                            End If
                        End If
                    End If
                    lblPrompt.Text = Row_("PROMPT").ToString().Trim

                    If Not IsDBNull(Row_("ANTERIOR")) Then
                        ' ANTERIOR = 1 collapses the block, but its selectors are still created
                        ' and the block is still added to the host.
                        If Row_("ANTERIOR") = 1 Then
                            Me.Height = 0
                            Me.Visible = False
                        End If
                    End If

                    ' The selectors must exist before chkCtrlHeight, because that method counts
                    ' them.
                    CreateIndividualPrompts()
                    chkCtrlHeight()
                    Me.Width = pnlAreatrabajo_.Width
                    pnlAreatrabajo_.Controls.Add(Me)
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función " & "CTRL_REPPROMPT" & "." & _
                    "addControl" & "(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    '</Función: addControl>

    Private Sub chkCtrlHeight()
        Try
            ' The block collapses when none of its selectors has both a positive height and
            ' Visible set.
            If Not SonCtrlCount() > 0 Then
                Me.Height = 0
                Me.Visible = False
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función " & "CTRL_REPPROMPT" & "." & _
                        "chkCtrlHeight" & "(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    '<Función: CreateIndividualPrompts>
    Private Sub CreateIndividualPrompts()
        Try
            ' If IDBOOK is DBNull, CInt throws, and the Catch below reports it.
            Dim dtConfig As DataTable = CLS_CONFIGIMPORTEXCEL.getConfigTable2(CLS_BLOQUE.getTemplateFromBook(CInt(Row_("IDBOOK"))))
            If dtConfig IsNot Nothing Then
                If dtConfig.Rows.Count > 0 Then
                    ' Only LISTORDER values 1 to 5 are tried. Each needs a matching PROMPTn
                    ' column, and the first config row found for it is used.
                    For Iorder As Integer = 1 To 5
                        Dim rwConfig() As DataRow = dtConfig.Select("LISTORDER = " & Iorder, "", DataViewRowState.CurrentRows)
                        If rwConfig.Length > 0 Then
                            If Row_.Table.Columns.Contains("PROMPT" & Iorder) Then
                                ' pnlAreaTrabajo, without the trailing underscore, is a different
                                ' member from the host field pnlAreatrabajo_. It holds this
                                ' block's selectors.
                                Dim ctrlSelPrompt As New CTRL_SELPROMPT(pnlAreaTrabajo, rwConfig(0), Iorder)
                                ctrlSelPrompt.addControl()
                                If Not IsDBNull(Row_("PROMPT" & Iorder)) Then
                                    ' PROMPTn = 0 hides the selector by giving it zero width and
                                    ' setting Visible False. SonCtrlCount then leaves it out
                                    ' because of the Visible flag.
                                    If Row_("PROMPT" & Iorder) = 0 Then
                                        ctrlSelPrompt.Width = 0
                                        ctrlSelPrompt.Visible = False
                                    End If
                                End If

                                ' The handler is attached after the selector's addControl call, so
                                ' it sees only events raised later.
                                AddHandler ctrlSelPrompt.My_AffectSonsEvent, AddressOf AffectSonsEvent
                            End If
                        End If
                    Next
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función " & "CTRL_REPPROMPT" & "." & _
                    "CreateIndividualPrompts" & "(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    '</Función: CreateIndividualPrompts>

    Private Sub AffectSonsEvent(ByVal sender As Object, ByVal e As EventArgs)
        Try
            If GetType(CTRL_SELPROMPT).Equals(sender.GetType) Then

                For Each _ctrlControl As Control In pnlAreatrabajo_.Controls
                    If GetType(CTRL_REPPROMPT).Equals(_ctrlControl.GetType) Then
                        ' Only blocks whose CtrlPadre equals this block's Id receive the text.
                        If DirectCast(_ctrlControl, CTRL_REPPROMPT).CtrlPadre = ctrlId_ Then
                            For Each _ctrlSelPrompt As CTRL_SELPROMPT In DirectCast(_ctrlControl, CTRL_REPPROMPT).pnlAreaTrabajo.Controls
                                ' The match trims and ignores case, so " Year" matches "YEAR".
                                If _ctrlSelPrompt.PROMPT.Trim.ToUpper = DirectCast(sender, CTRL_SELPROMPT).PROMPT.Trim.ToUpper Then
                                    _ctrlSelPrompt.txtPrompt.Text = DirectCast(sender, CTRL_SELPROMPT).txtPrompt.Text.Trim
                                End If
                            Next
                        End If
                    End If
                Next

            End If

        Catch ex As Exception
            MessageBox.Show("Error en la función " & "CTRL_REPPROMPT" & "." & _
                    "AffectSonsEvent" & "(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Counts the blocks in the host whose type is exactly CTRL_REPPROMPT.
    ''' </summary>
    Private Function Count() As Integer
        Count = 0
        For Each _ctrlControl As Control In pnlAreatrabajo_.Controls
            If GetType(CTRL_REPPROMPT).Equals(_ctrlControl.GetType) Then
                Count += 1
            End If
        Next
    End Function

    Private Function SonCtrlCount() As Integer
        SonCtrlCount = 0
        ' Iterates this block's selector container, not the host panel.
        For Each _ctrlControl As CTRL_SELPROMPT In pnlAreaTrabajo.Controls
            If _ctrlControl.Height > 0 Then
                If _ctrlControl.Visible Then
                    SonCtrlCount += 1
                End If
            End If
        Next
    End Function

    Private Function getNextLocation() As Integer
        Dim Location As Integer = 0
        Try
            For Each _ctrlControl As Control In pnlAreatrabajo_.Controls
                ' The exact type must match, so controls of any other type, including subclasses,
                ' add no height.
                If GetType(CTRL_REPPROMPT).Equals(_ctrlControl.GetType) Then
                    Location += _ctrlControl.Height
                End If
            Next

            Return Location
        Catch ex As Exception
            MessageBox.Show("Error en la función " & "CTRL_REPPROMPT" & "." & _
                    "getNextLocation" & "(" & ex.TargetSite.Name & "): " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Reached only after an error has been shown, which stacks the block at the top.
        Return 0
    End Function
End Class
End Namespace
