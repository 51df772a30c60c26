' Shows a task list's event log in a list box, newest first. The caller sets TaskList_Id before
' the form loads; the load handler then fetches that id's log rows and adds one text line per row.
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer

Namespace Welravia
Public Class SC280020
#Region "Declaraciones"
    ''' <summary>
    ''' Stays 0 unless TaskList_Id is set before Load, because the query reads it then.
    ''' </summary>
    Private m_TaskListId As Integer

#End Region

#Region "Propiedades"
    Public Property TaskList_Id() As Integer
        Get
            Return Me.m_TaskListId
        End Get
        Set(ByVal Value As Integer)
            Me.m_TaskListId = Value
        End Set
    End Property
#End Region

#Region "Metodos/Funciones del formulario"
    Private Sub SC280010_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        loadMainEntries()

    End Sub

    Private Sub loadMainEntries()
        Dim Datos As DataTable
        Dim DatosFila() As DataRow
        Dim FilaDatos As DataRow
        Dim Modulo As String
        Dim FechaEvento As String
        Dim DatosUsuario As String

        Datos = CLS_TaskList.GetLogMain(m_TaskListId)

        ' When the fetch returns Nothing, the list box stays empty.
        If Not Datos Is Nothing Then
            ' The empty filter keeps all current rows, and the descending EVENT_DATE sort puts the
            ' newest event first.
            DatosFila = Datos.Select("", "EVENT_DATE DESC", DataViewRowState.CurrentRows)

            For Each FilaDatos In DatosFila
                Modulo = FilaDatos.Item("EVENT_DESC").ToString.Trim
                FechaEvento = Format(FilaDatos.Item("EVENT_DATE"), "dd/MM/yyyy HH:mm")
                DatosUsuario = "Usuario: " + FilaDatos.Item("EVENT_USER").ToString.Trim
                lstLog.Items.Add(String.Format("{0} {1} {2}", FechaEvento, Modulo, DatosUsuario))
            Next
        End If
    End Sub
#End Region

End Class
End Namespace
