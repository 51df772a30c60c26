' Provides a check-box field control for an eBook document, built on a base control that supplies
' txtField, the field object and the bContinua flag. Loading goes through the base load first,
' then swaps the visible editor from the text box to CheckCheckEdit for any field with a positive
' Id. Editor and EditValue both resolve to CheckCheckEdit, so reads and writes of the value go to
' the check box. ClearControl and InitDefaultValue reset the control or set its initial checked
' state from the field definition.
Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer

Imports LORVAVEX.MINETRA.CoreFoundation.eBook

Namespace eBook
Public Class CTRL_CheckBox
    Dim m_FieldId As Integer
    Public Property Id() As Integer
        Get

            Return m_FieldId
        End Get
        Set(ByVal Value As Integer)
            m_FieldId = Value
        End Set
    End Property
    ''' <summary>
    ''' The getter reassigns m_Editor to CheckCheckEdit on every read, so a value stored through the
    ''' setter lasts only until the next read.
    ''' </summary>
    Public Overrides Property Editor() As Object
        Get
            m_Editor = CheckCheckEdit
            Return m_Editor
        End Get
        Set(value As Object)
            m_Editor = value
        End Set
    End Property
    ''' <summary>
    ''' Routed through Editor, so the value read or written is always CheckCheckEdit's EditValue.
    ''' </summary>
    Public Overrides Property EditValue() As Object
        Get
            Return Editor.EditValue

        End Get
        Set(value As Object)
            Editor.EditValue = value
        End Set
    End Property

    ''' <summary>
    ''' The field is stored only after InitializeComponent, so designer-created controls exist
    ''' before the field is used at load.
    ''' </summary>
    Public Sub New(Field As CLS_Template_Fields, DocumentUI As CLS_Book_Document)
        MyBase.New(DocumentUI)


        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_objField = Field
    End Sub
    ''' <summary>
    ''' Runs the same logic as the Load event for callers that load the control directly.
    ''' </summary>
    Public Overrides Sub CtrlBaseLoad()
        CTRL_CheckBox_Load(Me, New EventArgs)
    End Sub
    Private Sub CTRL_CheckBox_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        CTRL_BASE_Load(sender, e)
        ' bContinua is cleared while the body runs and restored in Finally, so a nested load call
        ' during this block is skipped.
        If bContinua Then
            Try
                bContinua = False
                Me.Cursor = Cursors.WaitCursor

                If Not m_objField Is Nothing Then


                    ' Fields with Id zero or less keep the designer layout, with no format or
                    ' visibility changes.
                    If m_objField.Id > 0 Then
                        With m_objField
                            If Not String.IsNullOrEmpty(.DisplayFormat) Then
                                txtField.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                                txtField.Properties.DisplayFormat.FormatString = .DisplayFormat
                            End If
                            CheckCheckEdit.Visible = True
                            Me.CheckCheckEdit.Text = ""
                            txtField.Visible = False

                            If .HelpId > 0 Then SetHelpDescription()
                        End With
                    End If

                End If

            Catch ex As Exception

                MessageBox.Show(String.Format("CTRL_NUMERO_Load: {0}", ex.Message))

            Finally
                Me.Cursor = Cursors.Default

                bContinua = True

            End Try
        End If
    End Sub
    ''' <summary>
    ''' The text is emptied and the Tag set to 0 after the base clears, then the box is unchecked.
    ''' </summary>
    Public Overrides Sub ClearControl()
        MyBase.ClearControl()
        Try

            MyBase.txtField.Text = ""
            txtField.Tag = 0
            CheckCheckEdit.Checked = False
        Catch ex As Exception
            MessageBox.Show(String.Format("CTRL_NUMERO.ClearControl: {0}", ex.Message))
        End Try
    End Sub
    Public Overrides Sub InitDefaultValue(ParameterValues As Hashtable)
        Try
            txtField.Tag = Nothing
            If Not m_objField Is Nothing Then
                With m_objField
                    ' The comparison ignores case, so "TRUE" or "1" checks the box, while "yes"
                    ' leaves the current state unchanged.
                    If String.Compare(.DefaultValue, "True", True) = 0 OrElse String.Compare(.DefaultValue, "1", True) = 0 Then
                        CheckCheckEdit.Checked = True
                    End If
                End With
            End If
        Catch ex As Exception
            MessageBox.Show(String.Format("Error en la función CTRL_BASE.InitDefaultValue: {0}", ex.Message))
        End Try

    End Sub

End Class
End Namespace
