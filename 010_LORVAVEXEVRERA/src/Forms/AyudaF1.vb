' Shows and optionally edits a short text stored per form and control in a database table, used
' for F1 help and for notes. The base form builds its key from the control's form name and control
' name, reads the text on construction, and for a user of level 1 unlocks the box and shows a save
' button. Saving replaces the stored row and closes the form. The two subclasses only choose the
' table and title, and pass through the control, user, index or fixed message.
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.DataAccess

Namespace Forms
''' <summary>
''' A text kept per form and control in a table of the users database (forma, control,
''' descripcion): F1 help (dbHELP_HH) and notes (dbNOTA_NN). A user of level 1 may change it; a
''' form built with a message shows just that message.
''' </summary>
Public Class FRM_ControlText
    Inherits Form

    ''' <summary>
    ''' Typing is capped at 80 characters, and the box stays read-only unless the constructor
    ''' unlocks it.
    ''' </summary>
    Private ReadOnly txtTexto As New TextBox With {.Dock = DockStyle.Fill, .Multiline = True, .ReadOnly = True, .MaxLength = 80}
    Private ReadOnly btnGuardar As New Button With {.Text = "&Guardar", .Dock = DockStyle.Bottom, .Visible = False}
    Private ReadOnly m_Table As String
    Private ReadOnly m_Forma As String = ""
    Private ReadOnly m_Control As String = ""

    Protected Sub New(ByVal Table As String, ByVal Titulo As String, ByVal Ctrl As Control, ByVal Usuario As CLS_USUARIO, ByVal Indice As String, ByVal Mensaje As String)
        m_Table = Table
        Text = Titulo
        Size = New Size(420, 200)
        StartPosition = FormStartPosition.CenterParent
        Controls.Add(txtTexto)
        Controls.Add(btnGuardar)
        AddHandler btnGuardar.Click, Sub() Save()
        ' A fixed message returns early, so the form and control keys stay empty and no database
        ' read happens.
        If Mensaje IsNot Nothing Then
            txtTexto.Text = Mensaje
            Return
        End If
        If Ctrl IsNot Nothing Then
            ' A control that sits on no form gets an empty form name as its key.
            m_Forma = If(Ctrl.FindForm() Is Nothing, "", Ctrl.FindForm().Name)
            ' The index is appended to the control name, so "txtNombre" with index "2" is stored
            ' under "txtNombre2". A Nothing index counts as empty.
            m_Control = Ctrl.Name & If(Indice, "")
        End If
        txtTexto.Text = ReadText()
        If Usuario IsNot Nothing AndAlso Usuario.Nivel = 1 Then
            txtTexto.ReadOnly = False
            btnGuardar.Visible = True
        End If
    End Sub

    Private Function ReadText() As String
        Dim value As Object = SqlHelper.ExecuteScalar(String.Format("SELECT DESCRIPCION FROM {0} WHERE FORMA = @Forma AND CONTROL = @Control", m_Table),
                                                      New Hashtable From {{"@Forma", m_Forma}, {"@Control", m_Control}}, [GLOBAL].CONFIG.CONN_STRING_PASS, 30)
        ' A missing row or a NULL column yields an empty text.
        Return If(value Is Nothing OrElse IsDBNull(value), "", value.ToString.Trim)
    End Function

    Private Sub Save()
        ' Both statements run in one batch: every row for the key is deleted and one new row is
        ' inserted. The table name is formatted into the SQL, while the values are passed as
        ' parameters.
        SqlHelper.ExecuteNonQuery(String.Format("DELETE FROM {0} WHERE FORMA = @Forma AND CONTROL = @Control; " &
                                                "INSERT INTO {0} (FORMA, CONTROL, DESCRIPCION) VALUES (@Forma, @Control, @Texto);", m_Table),
                                  New Hashtable From {{"@Forma", m_Forma}, {"@Control", m_Control}, {"@Texto", txtTexto.Text.Trim}},
                                  [GLOBAL].CONFIG.CONN_STRING_PASS, 30)
        Close()
    End Sub
End Class

''' <summary>
''' F1 help of a control.
''' </summary>
Public Class AyudaF1
    Inherits FRM_ControlText

    ''' <param name="HelpPath">Folder of the help files (CONFIG.PATH_STRING).</param>
    Public Sub New(ByVal HelpPath As String, ByVal Ctrl As Control)
        ' No user is passed, so this help opens read-only.
        MyBase.New("dbHELP_HH", "Ayuda", Ctrl, Nothing, "", Nothing)
    End Sub
    Public Sub New(ByVal HelpPath As String, ByVal Ctrl As Control, ByVal Indice As String, ByVal Usuario As CLS_USUARIO)
        MyBase.New("dbHELP_HH", "Ayuda", Ctrl, Usuario, Indice, Nothing)
    End Sub
    Public Sub New(ByVal Ctrl As Control, ByVal Mensaje As String)
        MyBase.New("dbHELP_HH", "Ayuda", Ctrl, Nothing, "", Mensaje)
    End Sub
End Class

''' <summary>
''' Note attached to a control.
''' </summary>
Public Class Nota
    Inherits FRM_ControlText

    Public Sub New(ByVal Ctrl As Control)
        ' No user is passed, so the note can't be edited.
        MyBase.New("dbNOTA_NN", "Nota", Ctrl, Nothing, "", Nothing)
    End Sub
    Public Sub New(ByVal Ctrl As Control, ByVal Usuario As CLS_USUARIO, ByVal Indice As String)
        MyBase.New("dbNOTA_NN", "Nota", Ctrl, Usuario, Indice, Nothing)
    End Sub
    Public Sub New(ByVal Ctrl As Control, ByVal Mensaje As String)
        MyBase.New("dbNOTA_NN", "Nota", Ctrl, Nothing, "", Mensaje)
    End Sub
End Class
End Namespace
