' Pairs a book source field with a target prompt, as one entry of a control's Relations list.
Namespace eBook.EntityObjects.InternalBooks
	Public Class CLS_ComplementaryTemplateControlRelationInfo

		Public Property BookSourceField As String
		Public Property TargetPrompt As String

		''' <summary>
		''' Leaves both fields Nothing.
		''' </summary>
		Public Sub New()

		End Sub

		Public Sub New(pBookSourceField As String, pTargetPrompt As String)

			BookSourceField = pBookSourceField
			TargetPrompt = pTargetPrompt

		End Sub

	End Class
End Namespace
