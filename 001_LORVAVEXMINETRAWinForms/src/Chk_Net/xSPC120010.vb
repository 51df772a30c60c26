Namespace Chk_Net
''' <summary>
''' Lets a level-1 user choose between switching project, the training area, going back to the
''' last production project or changing the working licence.
''' </summary>
Public Class xSPC120010

    Public Enum eChkAction
        SwithProject
        TrainingArea
        LastProductionProject
        ChangeLicense
    End Enum

    Public ReadOnly Property SelectedOption As eChkAction
        Get
            Return CType(OptionsRadioGroup.EditValue, eChkAction)
        End Get
    End Property

    Private Sub xSPC120010_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With OptionsRadioGroup.Properties.Items
            .Clear()
            .Add(New DevExpress.XtraEditors.Controls.RadioGroupItem(eChkAction.SwithProject, "Cambiar de proyecto"))
            .Add(New DevExpress.XtraEditors.Controls.RadioGroupItem(eChkAction.TrainingArea, "Área de capacitación"))
            .Add(New DevExpress.XtraEditors.Controls.RadioGroupItem(eChkAction.LastProductionProject, "Regresar al último proyecto de producción"))
            .Add(New DevExpress.XtraEditors.Controls.RadioGroupItem(eChkAction.ChangeLicense, "Cambiar de licencia de trabajo"))
        End With
        OptionsRadioGroup.EditValue = eChkAction.SwithProject
    End Sub

End Class
End Namespace
