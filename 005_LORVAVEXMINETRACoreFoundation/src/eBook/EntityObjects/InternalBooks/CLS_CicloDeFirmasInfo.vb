' Holds one signing-cycle definition as a plain data object with no validation or logic.
' Auto-implemented properties carry its values, eTipoDeCiclo names the kinds of cycle, and the
' nested FieldName class gives the string keys for the stored fields. The empty constructor leaves
' numbers at 0, strings at Nothing and flags at False, so callers must set whatever they need.
Namespace eBook.EntityObjects.InternalBooks
Public Class CLS_CicloDeFirmasInfo


	''' <summary>
	''' Each member has an explicit value, so its stored integer stays fixed even if the members are
	''' reordered. An unset TipodeCiclo reads as 0, which is Mancomunada.
	''' </summary>
	Public Enum eTipoDeCiclo
		Mancomunada = 0
		Jerarquica = 1
		FlujoDeTrabajo = 2
		''' <summary>The signer is chosen by user; ByUsuario_ByGrupo loads only the groups of the signing user's initials.</summary>
		ByUsuario = 3
		ByUsuario_ByGrupo = 4
	End Enum
	Public Sub New()
	End Sub

	Public Property Id() As Integer
	Public Property Clave() As String
	Public Property Nombre() As String
	Public Property Descripcion() As String
	Public Property BookId() As Integer
	Public Property TipodeCiclo() As eTipoDeCiclo
	Public Property PermitirCancelar() As Integer
	Public Property PermitirDescartar() As Integer
	Public Property ProcesoTerminalCiclo() As Integer
	Public Property UseSchedule() As Boolean
	Public Property ScheduleId() As Integer
	Public Property ActivarFirmaLote() As Boolean
	Public Property AutoFinalizaProceso() As Boolean
	Public Property ReporteLotes() As Integer
	Public Property ActivaDevolucion() As Boolean
	Public Property ReporteDevolucion() As Integer
	Public Property CamposValidacionSustitucion() As String


	Public Class FieldName
		''' <summary>
		''' Id is keyed to "NUM_DOC", not "Id", so a mapping that uses the property name as the key
		''' will not find it.
		''' </summary>
		Public Const Id As String = "NUM_DOC"
		Public Const Clave As String = "Clave"
		Public Const Nombre As String = "Nombre"
		Public Const Descripcion As String = "Descripcion"
		Public Const BookId As String = "BookId"
		Public Const TipoDeCiclo As String = "TipoDeCiclo"
		Public Const PermitirCancelar As String = "PermitirCancelar"
		Public Const PermitirDescartar As String = "PermitirDescartar"
		Public Const ProcesoTerminalCiclo As String = "ProcesoTerminalCiclo"
		Public Const UseSchedule As String = "UseSchedule"
		Public Const ScheduleId As String = "ScheduleId"
		Public Const ActivarFirmaLote As String = "ActivarFirmaLote"
		Public Const AutoFinalizaProceso As String = "AutoFinalizaProceso"
		Public Const ReporteLote As String = "ReporteLote"
		Public Const ActivaDevolucion As String = "ActivaDevolucion"
		Public Const ReporteDevolucion As String = "ReporteDevolucion"
		Public Const CamposValidacionSustitucion As String = "CamposValidacionSustitucion"
	End Class
End Class
End Namespace
