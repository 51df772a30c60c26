Imports System.Windows.Forms
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer

Namespace eBook
''' <summary>
''' Column of a book's data grid (DataGrid table style) bound to a template field: maps the field,
''' shows its description and, for fields with a help, opens it with F4. The typed columns
''' (CLS_GRIDCLAVE, CLS_GRIDTEXTO, CLS_GRIDNUMERO) add their own keys.
''' </summary>
Public Class CLS_GRIDFieldBaseColumn
    Inherits DataGridTextBoxColumn

    Protected m_Field As CLS_Template_Fields
    Protected m_BookId As Integer
    Protected m_IdEnc As Integer
    ''' <summary>Blocks re-entry while a handler of the column runs.</summary>
    Protected bContinua As Boolean = True

    Public Property StaBarPnl As DevExpress.XtraBars.BarStaticItem

    Public Property BookId As Integer
        Get
            Return m_BookId
        End Get
        Set(value As Integer)
            m_BookId = value
        End Set
    End Property

    Public Property IdEnc As Integer
        Get
            Return m_IdEnc
        End Get
        Set(value As Integer)
            m_IdEnc = value
        End Set
    End Property

    Public Sub New(ByVal nCol As Integer, ByVal Field As CLS_Template_Fields)
        MyBase.New()
        m_Field = Field
        MappingName = Field.FieldName
        HeaderText = Field.Description
        NullText = ""
        Width = If(Field.Width > 0, Field.Width, 100)
        AddHandler TextBox.Enter, AddressOf TextBox_Enter
        AddHandler TextBox.KeyDown, AddressOf TextBox_KeyDown
    End Sub

    Protected Sub SetProgramMessage(ByVal Message As String)
        If StaBarPnl IsNot Nothing Then StaBarPnl.Caption = Message
    End Sub

    Protected Overridable Sub TextBox_Enter(ByVal sender As Object, ByVal e As EventArgs)
        SetProgramMessage(If(m_Field.HelpId > 0, String.Format("<F4> Ayuda de {0}", m_Field.Description), m_Field.Description))
    End Sub

    Protected Overridable Sub TextBox_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If e.KeyCode <> Keys.F4 OrElse m_Field.HelpId <= 0 OrElse Not bContinua Then Return
        bContinua = False
        Try
            Dim help As CoreFoundation.eBook.EntityObjects.CLS_TabEstInfo = (New CLS_HELP).GetHelp(m_Field.HelpId)
            If help IsNot Nothing Then
                Dim helper As New CLS_PERFORMHELP(TextBox, help, False, "", m_BookId)
                helper.PerformHelp()
            End If
        Catch ex As Exception
            MessageBox.Show("Error en la función TextBox_KeyDown(" + ex.TargetSite.Name + "): " + ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            bContinua = True
        End Try
    End Sub

End Class

''' <summary>
''' Number column: only digits, sign and decimal point are typed.
''' </summary>
Public Class CLS_GRIDNUMERO
    Inherits CLS_GRIDFieldBaseColumn

    Public Sub New(ByVal nCol As Integer, ByVal Field As CLS_Template_Fields)
        MyBase.New(nCol, Field)
        Alignment = HorizontalAlignment.Right
        AddHandler TextBox.KeyPress, AddressOf TextBox_KeyPress
    End Sub

    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If Not Char.IsDigit(e.KeyChar) AndAlso Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> "."c AndAlso e.KeyChar <> "-"c Then e.Handled = True
    End Sub

End Class
End Namespace
