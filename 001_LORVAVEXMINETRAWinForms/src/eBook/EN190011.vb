' Positions a small window beside a given control: on its first load it sums the control's offsets
' up the parent chain, adds the form's location, and centres itself vertically on that point. The
' control must already sit on a form.
Namespace eBook
Public Class EN190011
    Dim _Inicio As Boolean = True
    Dim m_Control As System.Windows.Forms.Control

    Public Sub New(ByVal mControl As System.Windows.Forms.Control)
        Me.InitializeComponent()
        m_Control = mControl
        ShowInTaskbar = False
    End Sub

    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private Sub Nota_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim mPadreOrigen As System.Windows.Forms.Form

        mPadreOrigen = m_Control.FindForm()

        Try
            ' Runs the positioning only on the first load.
            If _Inicio Then
                Dim mPadreX As Integer
                Dim mPadreY As Integer

                _Inicio = False

                mPadreX = mPadreOrigen.Location.X
                mPadreY = mPadreOrigen.Location.Y

                Dim loc As Point = Me.set_Start_Position_(m_Control)
                loc.X = loc.X + mPadreX
                ' Example: control at (120, 40), form at (300, 200), window 100 high: X is 420 and
                ' Y is 40 + 200 - 50 + 5 = 195.
                loc.Y = CInt(loc.Y + (mPadreY - (Me.Height / 2) + 5))

                ' Asignarle al formulario la ubicación inicial especificada.
                StartPosition = FormStartPosition.Manual
                Me.Location = loc
            End If

        Catch ex As Exception
            MessageBox.Show("Error en la funcion Nota_Load(" & ex.TargetSite.Name & "): " & ex.Message & " : " & vbCrLf &
                            ex.StackTrace, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Recursion stops when the parent's Name equals the form's Name. Otherwise the parent's offset
    ''' is computed first and this control's Location is added to it. An exception makes it return
    ''' (0, 0).
    ''' </summary>
    Private Function set_Start_Position_(ByVal xcontrol As System.Windows.Forms.Control) As System.Drawing.Point
        Dim _loc As New System.Drawing.Point()

        Try
            If xcontrol.Parent.Name = xcontrol.FindForm().Name Then
                _loc.X = xcontrol.Location.X
                _loc.Y = xcontrol.Location.Y
                Return _loc
            Else
                _loc = set_Start_Position_(xcontrol.Parent)
                _loc.X = _loc.X + xcontrol.Location.X
                _loc.Y = _loc.Y + xcontrol.Location.Y
                Return _loc
            End If
        Catch ex As Exception

        End Try
    End Function
End Class
End Namespace
