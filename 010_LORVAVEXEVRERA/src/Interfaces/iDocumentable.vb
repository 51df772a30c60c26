Namespace Interfaces
''' <summary>
''' A form that describes itself: where its documentation is, who wrote and last changed it, when.
''' </summary>
Public Interface iDocumentable
    Property UrlDocumentation As String
    Property ProgramadorAutor As String
    Property ProgramadorUltimaModificacion As String
    Property DescripcionFormulario As String
    Property FechaCreacionFormulario As Date
    Property FechaModificacionFormulario As Date
End Interface
End Namespace
