Namespace eBook.BusinessLayer
    ''' <summary>
    ''' One question of a template filter as the business layer hands it out (CLS_TemplateFilters,
    ''' the screens): the fields of the stored detail, eBOOK.DataLayer.CLS_TemplateFilters_Detail.
    ''' </summary>
    Public Class CLS_TemplateFilters_Detail
        Inherits eBOOK.DataLayer.CLS_TemplateFilters_Detail

        Public Sub New()
        End Sub

        ''' <summary>
        ''' A copy of the stored detail.
        ''' </summary>
        Public Sub New(ByVal Detail As eBOOK.DataLayer.CLS_TemplateFilters_Detail)
            With Detail
                Me.Id = .Id
                Me.VariableName = .VariableName
                Me.Concatena = .Concatena
                Me.FieldName = .FieldName
                Me.FieldDescription = .FieldDescription
                Me.FieldBookType = .FieldBookType
                Me.SectionType = .SectionType
                Me.Operator = .Operator
                Me.DefValue = .DefValue
                Me.Ask = .Ask
                Me.EnvironmentVariable = .EnvironmentVariable
                Me.SoloLectura = .SoloLectura
                Me.Obligatorio = .Obligatorio
                Me.FieldHelpId = .FieldHelpId
            End With
        End Sub
    End Class
End Namespace
