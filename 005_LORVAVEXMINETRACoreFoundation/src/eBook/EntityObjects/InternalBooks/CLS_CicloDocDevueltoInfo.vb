' Describes a document sent back within a signing cycle. CLS_CicloDocDevueltoInfo holds the
' header: who sent it back and when, the reason, and the step orders it moved from and to. Its
' Detalle list holds CLS_CicloDocDevueltoDETInfo rows. Neither class creates that list, so Detalle
' stays Nothing until a caller assigns one.
Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_CicloDocDevueltoDETInfo
	Public Sub New()
	End Sub

	Public Property Id() As Integer
	''' <summary>
	''' These are Double, not Integer, so comparing them with an Integer id first widens the Integer
	''' to Double.
	''' </summary>
	Public Property IdDocto() As Double
	Public Property BookNumId() As Double
	Public Property Cancelado() As Integer
	Public Property FolioSerieDevuelto() As Double


	Public Class FieldNames
		Public Const Id As String = "NUM_DOC"
		Public Const IdDocto As String = "IdDocto"
		Public Const BookNumId As String = "BookNumId"
		Public Const Cancelado As String = "Cancelado"
		Public Const FolioSerieDevuelto As String = "FolioSerieDevuelto"
	End Class
End Class

Public Class CLS_CicloDocDevueltoInfo

	Public Sub New()
	End Sub

	Public Property Id() As Integer
	Public Property CicloId() As Double
	Public Property GrupoFirmanteId() As Double
	Public Property FechaDevolucion() As DateTime
	Public Property Iniciales() As String
	Public Property MotivoDevolucion() As String
	Public Property OrdenPasoDestino() As Integer
	Public Property OrdenPasoOrigen() As Integer
	Public Property ClaveSerie() As String
	Public Property FolioSerie() As Integer
	Public Property DescripcionDevuelto() As String
	Public Property Detalle() As List(Of CLS_CicloDocDevueltoDETInfo)

	Public Class FieldNames
		''' <summary>
		''' Spelled "Num_Doc" here but "NUM_DOC" in the detail class, so the two match only where
		''' field lookup ignores case.
		''' </summary>
		Public Const Id As String = "Num_Doc"
		Public Const CicloId As String = "CicloId"
		Public Const GrupoFirmanteId As String = "GrupoFirmanteId"
		Public Const FechaDevolucion As String = "FechaDevolucion"
		Public Const Iniciales As String = "Iniciales"
		Public Const MotivoDevolucion As String = "MotivoDevolucion"
		Public Const OrdenPasoDestino As String = "OrdenPasoDestino"
		Public Const OrdenPasoOrigen As String = "OrdenPasoOrigen"
		Public Const ClaveSerie As String = "ClaveSerie"
		Public Const FolioSerie As String = "FolioSerie"
		Public Const DescripcionDevolucion As String = "DescripcionDevolucion"
	End Class
End Class
End Namespace
