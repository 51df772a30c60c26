' Records one document substitution within a signing cycle. It holds who asked for it (group and
' initials), the document replaced and the one replacing it, who carried it out, the step order it
' started from, and when. The empty constructor leaves ids at 0, strings at Nothing and
' FechaSustitucion at Date.MinValue. FieldNames gives the matching keys, with Id stored under
' "Num_Doc".
Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_CicloDocSustitutoInfo

	Public Sub New()
	End Sub

	Public Property Id() As Integer
	Public Property BookId() As Double
	Public Property IdCiclo() As Double
	Public Property GrupoFirmanteIdSolicitud() As Double
	Public Property InicialesSolicitante() As String
	Public Property IdDoctoSustituido() As Double
	Public Property MotivoSustitucion() As String
	''' <summary>
	''' Step order is Double here, while CLS_CicloDocDevueltoInfo keeps OrdenPasoOrigen as Integer,
	''' so moving a value between them narrows or widens it.
	''' </summary>
	Public Property OrdenPasoOrigenSustitucion() As Double
	Public Property GrupoFirmanteIdSustituyo() As Double
	Public Property InicialesSustituyo() As String
	Public Property IdDoctoSustituto() As Double
	Public Property FechaSustitucion() As Date
	Public Property DescartaDoctoSustituido() As Integer
	Public Property Sustituido() As Integer

	Public Class FieldNames
		Public Const Id As String = "Num_Doc"
		Public Const BookId As String = "BookId"
		Public Const IdCiclo As String = "IdCiclo"
		Public Const GrupoFirmanteIdSolicitud As String = "GrupoFirmanteIdSolicitud"
		Public Const InicialesSolicitante As String = "InicialesSolicitante"
		Public Const IdDoctoSustituido As String = "IdDoctoSustituido"
		Public Const MotivoSustitucion As String = "MotivoSustitucion"
		Public Const OrdenPasoOrigenSustitucion As String = "OrdenPasoOrigenSustitucion"
		Public Const GrupoFirmanteIdSustituyo As String = "GrupoFirmanteIdSustituyo"
		Public Const InicialesSustituyo As String = "InicialesSustituyo"
		Public Const IdDoctoSustituto As String = "IdDoctoSustituto"
		Public Const FechaSustitucion As String = "FechaSustitucion"
		Public Const DescartaDoctoSustituido As String = "DescartaDoctoSustituido"
		Public Const Sustituido As String = "Sustituido"
	End Class
End Class
End Namespace
