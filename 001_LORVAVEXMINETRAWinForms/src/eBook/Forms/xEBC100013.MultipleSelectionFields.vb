' Adds a hidden, read-only numeric companion field for each multiple-selection text field on the
' header tabs, naming it after the source field with the suffix _MULTID.
' CreateMultipleSelectionFields walks every control on every page of tbcEncabezado. It calls
' HDRFieldExists first, so a companion that already exists is not added again. Each new control
' takes the form's shared id and idMaximo counters and the next letter from getNextLetter, and
' both counters then advance. Errors in either routine are shown in a message box instead of
' propagating.
Imports DevExpress.Spreadsheet
Imports DevExpress.Utils.Drawing
Imports DevExpress.Utils.Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraRichEdit.Commands
Imports DevExpress.XtraSpreadsheet
Imports LORVAVEX.MINETRA.Core.eBook.Services
Imports LORVAVEX.MINETRA.Core.WinForms

Namespace eBook.Forms
    Partial Public Class xEBC100013

#Region "Declaracion de Variables"

#End Region

#Region "Metodos Privados & Funciones"

        Private Sub CreateMultipleSelectionFields()
            Try
                Dim oControl As CLS_Controles
                Dim sLetra As String = ""


                lblEstatus.Text = "Creando campos para descripciones de selección múltiple..."
                ' Lets the form repaint so the status text is visible before the loop runs.
                Application.DoEvents()
                For Each pagina As TabPage In tbcEncabezado.TabPages
                    For Each objControl As Control In pagina.Controls
                        ' This is an exact type match, so controls of a type derived from
                        ' CLS_Controles are skipped.
                        If GetType(CLS_Controles).Equals(objControl.GetType) Then
                            ' The type is compared trimmed and upper-cased, so "Texto" or " texto
                            ' " match, while Multiple must equal "1" exactly.
                            If CType(objControl, CLS_Controles).TipoCampo.Trim.ToUpper = "TEXTO" AndAlso CType(objControl, CLS_Controles).Multiple = "1" Then
                                'Es un campo de selección múltiple.
                                If Not HDRFieldExists(CType(objControl, CLS_Controles).Nombre & "_MULTID") Then
                                    oControl = New CLS_Controles(False)
                                    oControl.Descripcion = CType(objControl, CLS_Controles).Nombre & "_MULTID"
                                    oControl.Documentacion = "Campo creado automáticamente para poder escribir el id de los elementos seleccionados en la selección múltiple de " & CType(objControl, CLS_Controles).Nombre
                                    oControl.FromToolbar = True
                                    ' The current id is used before it is incremented below, so
                                    ' each companion gets a distinct id.
                                    oControl.ID = id
                                    oControl.idMaximo = ValidaNombresenBD(idMaximo)
                                    sLetra = getNextLetter()
                                    oControl.Letra = sLetra
                                    oControl.Nombre = CType(objControl, CLS_Controles).Nombre & "_MULTID"
                                    oControl.Oculto = "Si"
                                    oControl.SoloLectura = "Si"
                                    ' Example: with id 3 the tab index is 12.
                                    oControl.TabIndex = id * 4
                                    oControl.TipoCampo = "Numero"
                                    tbpPrincipal.Controls.Add(oControl)
                                    id += 1
                                    idMaximo += 1
                                End If
                            End If
                        End If
                    Next
                Next
            Catch ex As Exception
                MessageBox.Show(String.Format("Error en la función frmConfig_Doc_II.createMultipleSelectionFields({0}): {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

        End Sub

        Private Function HDRFieldExists(ByVal fieldName As String) As Boolean
            Try
                For Each pagina As TabPage In tbcEncabezado.TabPages
                    For Each objControl As Control In pagina.Controls
                        If GetType(CLS_Controles).Equals(objControl.GetType) Then
                            ' Names are compared trimmed and without regard to case, so "A_MULTID"
                            ' matches " a_multid".
                            If CType(objControl, CLS_Controles).Nombre.Trim.ToUpper = fieldName.Trim.ToUpper Then
                                Return True
                            End If
                        End If
                    Next
                Next
                Return False
            Catch ex As Exception
                ' After the message the function falls through and returns False, the default
                ' Boolean value.
                MessageBox.Show(String.Format("Error en la función frmConfig_Doc_II.HDRFieldExists({0}): {1}", ex.TargetSite.Name, ex.Message), "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Function

#End Region

    End Class
End Namespace
