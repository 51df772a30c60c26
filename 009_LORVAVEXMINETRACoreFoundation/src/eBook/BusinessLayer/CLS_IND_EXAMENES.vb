' Defines the IND_EXAMENES book with a name constant, a shared and an instance accessor that both
' return it, and a shared builder that creates a new four-field template on each call. The
' template holds two mandatory CLAVE keys, a mandatory TEXTO campus field and one optional NUMERO
' counter lettered A. All four fields sit in one column at Coord_X 5, with Y rising by 20 and
' TabIndex by 4.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer


Namespace eBook.BusinessLayer


	Public Class CLS_IND_EXAMENES
		Inherits CLS_InternalBook
		''' ---------------------------------------------------------------------------- 
		''' Class: CLS_IND_EXAMENES
		''' ----------------------------------------------------------------------------
		Public Const m_BookName As String = "IND_EXAMENES"

		Public Shared Function getBookName() As String
			Return m_BookName
		End Function

		Public ReadOnly Property BookName() As String
			Get
				Return m_BookName
			End Get
		End Property

		''' <summary>
		''' Unlike IND_EMBUDO there is no zona field, so campus takes the third slot at Coord_Y 45
		''' with TabIndex 8.
		''' </summary>
		Public Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
			Dim col_fields As CLS_Template_Field_Collection = Nothing
			Try
				col_fields = New CLS_Template_Field_Collection
				Dim field As CLS_Template_Fields

				field = New CLS_Template_Fields
				With field
					.Coord_X = 5
					.Coord_Y = 5
					.Description = "Clave Semana"
					.FieldName = "ClaveSemana"
					.FieldType = "CLAVE"
					.isMandatory = True
					.Length = 50
					.Letter = ""
					.Read_Only = False
					.SectionType = "E"
					.TabIndex = 0
				End With
				col_fields.Add(field)

				field = New CLS_Template_Fields
				With field
					.Coord_X = 5
					.Coord_Y = 25
					.Description = "Clave Anio"
					.FieldName = "ClaveAnio"
					.FieldType = "CLAVE"
					.isMandatory = True
					.Length = 50
					.Letter = ""
					.Read_Only = False
					.SectionType = "E"
					.TabIndex = 4
				End With
				col_fields.Add(field)

				field = New CLS_Template_Fields
				With field
					.Coord_X = 5
					.Coord_Y = 45
					.Description = "Campus"
					.FieldName = "campus"
					.FieldType = "TEXTO"
					.isMandatory = True
					.Length = 250
					.Letter = ""
					.Read_Only = False
					.SectionType = "E"
					.TabIndex = 8
				End With
				col_fields.Add(field)

				' This counter is the only NUMERO field, so it is the only one given a Letter. It
				' follows the same steps as the others: Coord_Y 65 and TabIndex 12.
				field = New CLS_Template_Fields
				With field
					.Coord_X = 5
					.Coord_Y = 65
					.Description = "examenes aplicados"
					.FieldName = "examenes"
					.FieldType = "NUMERO"
					.isMandatory = False
					.Length = 50
					.Letter = "A"
					.Read_Only = False
					.SectionType = "E"
					.TabIndex = 12
				End With
				col_fields.Add(field)

			Catch ex As Exception
				' Logs to the console and rethrows, so on failure no collection is returned.
				Console.WriteLine("CLS_IND_EXAMENES.GetTemplateFieldStruct: " + ex.Message)
				Throw ex
			End Try
			Return col_fields
		End Function

	End Class ' END class CLS_IND_EXAMENES

End Namespace
