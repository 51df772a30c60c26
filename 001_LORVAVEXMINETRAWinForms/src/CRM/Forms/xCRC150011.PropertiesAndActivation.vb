Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.CRM.EntityObjects
Imports LORVAVEX.WELRAVIA
Imports System.Linq
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.EVRERA.GLOBAL
Imports DevExpress.XtraBars
Imports LORVAVEX.MINETRA.WinForms.CRM.Wizards
Imports DevExpress.XtraEditors.Controls
Imports LORVAVEX.MINETRA.CoreFoundation.HES.Sucede.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.HES.Sucede.EntityObjects
Imports DevExpress.XtraBars.Ribbon
Namespace CRM.Forms
Partial Public Class xCRC150011
    Inherits LORVAVEX.MINETRA.WinForms.eBookGeneralRibbonForm

    ''' <summary>
    ''' identificador unico del cliente 'schema vs'
    ''' </summary>
    Public Property ClientId As Int32


    ''' <summary>
    ''' Get or set the table data that have relations with 'core business'.
    ''' </summary>
    Public Property dtCoreBusiness As DataTable

    ''' <summary>
    ''' Get or set the table data that have relations with 'countries'.
    ''' </summary>
    Public Property dtCountry As DataTable

    ''' <summary>
    ''' Get or set the table data that have relations with 'states'.
    ''' </summary>
    Public Property dtState As DataTable

    ''' <summary>
    ''' Get or set the table data that have relations with 'executives'.
    ''' </summary>
    Public Property dtExecutives As DataTable

    ''' <summary>
    ''' Get or set the table data that have relations with 'MarketSegment'.
    ''' </summary>
    Public Property dtMarketSegment As DataTable

    ''' <summary>
    ''' Get or set the table data that have relations with 'status'.
    ''' </summary>
    Public Property dtStatus As DataTable

    ''' <summary>
    ''' Get or set the list data that have relations with 'AdditionalBooks'.
    ''' </summary>
    Public Property AdditionalBooks As List(Of CLS_CustomerAdditionalInfo)

    ''' <summary>
    ''' Execute action controls after form is active. It's used to specific branches of client data.
    ''' </summary>
    Private Sub ClientEditForm_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' bStart is cleared before the setup runs, so the setup runs only on the first activation.
        ' If it throws, later activations do not retry it.
        If bStart Then
            bStart = False
            ' bEnableEvents is cleared while the form is being built so that handlers checking it
            ' ignore changes raised by binding. It is restored in Finally on both success and
            ' failure.
            If bEnableEvents Then
                Try
                    bEnableEvents = False
                    Me.Cursor = Cursors.WaitCursor

                    FormNameBarStaticItem.Caption = Name
                    Text = My.Resources.AssemblyName

                    ' Users whose level is not 1 get read-only statistics editors. When gUsuario
                    ' is Nothing the editors stay editable.
                    If gUsuario IsNot Nothing AndAlso CType(gUsuario, CLS_ELEMENTO).Nivel <> 1 Then
                        For Each iTemp As LayoutControlItem In StatsLayoutControlGroup.Items
                            ' The type comparison is exact, so editors of any other type stay
                            ' editable, including types derived from TextEdit.
                            If (GetType(LookUpEdit).Equals(iTemp.Control.GetType)) OrElse
                               (GetType(TextEdit).Equals(iTemp.Control.GetType)) Then
                                ' The late-bound call through CObj reaches Properties.ReadOnly
                                ' without casting to each editor type. It relies on Option Strict
                                ' being off.
                                CObj(iTemp.Control).Properties.ReadOnly = True
                            End If
                        Next
                    End If
                    ' Both configurations are loaded before the bindings, fields, tabs and process
                    ' buttons below are built.
                    CRMGeneralConfig = CLS_GeneralConfigBAL.GetEntityObject
                    RPGeneralConfig = New CLS_BookDataset(New CLS_Book().GetId("CRM_GeneralConfig"))

                    If RPGeneralConfig IsNot Nothing AndAlso RPGeneralConfig.HeaderTable IsNot Nothing AndAlso RPGeneralConfig.HeaderTable.Rows.Count > 0 Then

                    End If

                    WelraviaGeneralConfig = New CLS_ClientConfiguration

                    BindControls()
                    CreateFields()
                    CreateAdditionalInfoTabs()

                    ' This status text stays visible while the process buttons are created and is
                    ' cleared in Finally.
                    SetProgramMessage("Creando botones de procesos especiales...")
                    LoadAdditionalProcess()

                Catch ex As Exception
                    ' Any exception stops the remaining steps and leaves the form partly built.
                    ' The message is prefixed with the handler name.
                    MessageBox.Show(String.Format("ClientEditForm_Activated: {0}", ex.Message))
                Finally
                    ' The Finally steps run on both success and failure, so the status text, the
                    ' cursor and event handling are always restored.
                    SetProgramMessage("")
                    Me.Cursor = Cursors.Default
                    bEnableEvents = True
                End Try
            End If
        End If
    End Sub


End Class
End Namespace
