' Hosts a schedule viewer control on a ribbon form. On load the form's name is shown in a status
' bar item, and on first activation the viewer is handed the form's ribbon and initialised. When
' the viewer reports that its filters have loaded, a "Filtros" ribbon page is built from the
' appointment and resource filter editors it supplies, plus its filter and clear buttons, and
' added after the existing pages. Each handler catches any exception and shows its message in a
' dialog instead of letting it propagate.
Imports DevExpress.Scheduler
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraBars.Ribbon

Namespace eBOOK.Forms
Public Class xEBD610010

  Private Sub xEBD610010_Load(sender As Object, e As EventArgs) Handles Me.Load
    Try
      FormNameBarStaticItem.Caption = Name
    Catch ex As Exception
      MessageBox.Show(String.Format("xEBD600010_Load: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Try
  End Sub

  ''' <summary>
  ''' Evento que se ejcuta cuando el formulario se activa
  ''' </summary>
  ''' <param name="sender"></param>
  ''' <param name="e"></param>
  Private Sub xEBD610010_Activated(sender As Object, e As EventArgs) Handles Me.Activated
    ' bStart limits this block to the first activation after it is set; it is cleared before the
    ' calls, so a failure inside is not retried on later activations.
    If bStart Then
      bStart = False

      Try
        CtrL_ScheduleViewer1.SetParentRibbonPages(RibbonControl)
        CtrL_ScheduleViewer1.InicializarControl()
      Catch ex As Exception
        MessageBox.Show(String.Format("xEBD610010_Activated: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
      End Try
    End If
  End Sub

  ''' <summary>
  ''' evento que se ejecuta cuando la carga de los filtros en el control de calendarios ha terminado
  ''' </summary>
  ''' <param name="sender"></param>
  ''' <param name="e"></param>
  Private Sub CtrL_ScheduleViewer1_OnFiltersLoad(sender As Object, e As Controls.CTRL_ScheduleViewer.FiltersEventHandler) Handles CtrL_ScheduleViewer1.OnFiltersLoad
    Try
      Dim FiltersPage As New DevExpress.XtraBars.Ribbon.RibbonPage With {
        .Name = "FiltersRibbonPage",
        .Text = "Filtros"
      }

      If e.Filters IsNot Nothing Then
        With e.Filters

          ' A group is added only when the filter exists and supplies at least one editor item, so
          ' an empty filter leaves no empty group on the page.
          If .AppointmentsFilter IsNot Nothing AndAlso .AppointmentsFilter.FilterEditItems IsNot Nothing AndAlso .AppointmentsFilter.FilterEditItems.Count > 0 Then
            Dim Filters As New DevExpress.XtraBars.Ribbon.RibbonPageGroup With {
              .Name = "AptFiltersRibbonPageGroup",
              .Text = e.Filters.AppointmentsFilter.TemplateFilters.FilterDescription
            }

            Filters.ItemLinks.AddRange(.AppointmentsFilter.FilterEditItems)

            FiltersPage.Groups.Add(Filters)
          End If

          If .ResourcesFilter IsNot Nothing AndAlso .ResourcesFilter.FilterEditItems IsNot Nothing AndAlso .ResourcesFilter.FilterEditItems.Count > 0 Then
            Dim Filters As New DevExpress.XtraBars.Ribbon.RibbonPageGroup With {
              .Name = "ResFiltersRibbonPageGroup",
              .Text = e.Filters.ResourcesFilter.TemplateFilters.FilterDescription
            }

            Filters.ItemLinks.AddRange(.ResourcesFilter.FilterEditItems)

            FiltersPage.Groups.Add(Filters)
          End If

        End With
      End If

      ' The options group is added even when e.Filters is Nothing, so the page always holds at
      ' least the filter and clear buttons.
      Dim optionpagegroup As New DevExpress.XtraBars.Ribbon.RibbonPageGroup With {
        .Name = "OptionFiltersRibbonPageGroup",
        .Text = "Opciones"
      }

      optionpagegroup.ItemLinks.AddRange(
        New DevExpress.XtraBars.BarItem() {
        e.FilterButtonItem,
        e.ClearFilterButtonItem
      })

      FiltersPage.Groups.Add(optionpagegroup)

      ' Inserting at index Pages.Count places the page after every existing page, the same as
      ' appending it.
      Me.RibbonControl.Pages.Insert(Me.RibbonControl.Pages.Count, FiltersPage)
    Catch ex As Exception
      MessageBox.Show(String.Format("CtrL_ScheduleViewer1_OnFiltersLoad: {0}", ex.Message), "Información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Try
  End Sub

End Class
End Namespace
