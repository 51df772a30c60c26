' Describes the IND_EMBUDO book. The book name is a constant, read through a shared function or an
' instance property. A shared builder returns a freshly built CLS_Template_Field_Collection of 18
' CLS_Template_Fields. Fields are added in tab order: two mandatory CLAVE keys, five TEXTO
' descriptors, then eleven NUMERO counters lettered A to K. No state is kept between calls,
' because each call to GetTemplateFieldStruct allocates a new collection and new field objects, so
' one caller's changes to its result cannot reach another caller's copy.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer


Namespace eBook.BusinessLayer

	''' <summary>
	''' Inherits CLS_InternalBook and adds only the book name and the field template, both of which
	''' can be reached without creating an instance.
	''' </summary>
	Public Class CLS_IND_EMBUDO
		Inherits CLS_InternalBook
		''' ---------------------------------------------------------------------------- 
		''' Class: CLS_IND_EMBUDO
		''' ----------------------------------------------------------------------------
		Public Const m_BookName As String = "IND_EMBUDO"
		''' <summary>
		''' Shared accessor for callers that have the type but no instance; it returns the same
		''' constant as the BookName property.
		''' </summary>
		Public Shared Function getBookName() As String
			Return m_BookName
		End Function

		Public ReadOnly Property BookName() As String
			Get
				Return m_BookName
			End Get
		End Property

		''' <summary>
		''' Insertion order matches ascending TabIndex (0, 4, 8 … 68), so walking the returned
		''' collection gives the fields in tab order.
		''' </summary>
		Public Shared Function GetTemplateFieldStruct() As CLS_Template_Field_Collection
			' Set to Nothing before the Try so the variable is assigned on every path; on success
			' it is replaced before the final Return.
			Dim col_fields As CLS_Template_Field_Collection = Nothing
			Try
				col_fields = New CLS_Template_Field_Collection
				Dim field As CLS_Template_Fields

				' The first two fields are the CLAVE keys, both mandatory; every field in this
				' template uses SectionType "E" and Read_Only False.
				field = New CLS_Template_Fields
				With field
					.Coord_X = 5
					.Coord_Y = 5
					.Description = "Clave Semana"
					.FieldName = "ClaveSemana"
					.FieldType = "CLAVE"
					.isMandatory = True
					' Key and counter fields use Length 50, while the TEXTO descriptors use 250.
					.Length = 50
					.Letter = ""
					.Read_Only = False
					.SectionType = "E"
					' TabIndex grows by 4 per field, so the nth field added, counting from 0, gets
					' 4n. For example, zona is third (n = 2) and gets 8, and rescatable is
					' eighteenth (n = 17) and gets 68.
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

				' zona and campus are the mandatory TEXTO fields; nivel, programa and escuela
				' below are optional.
				field = New CLS_Template_Fields
				With field
					.Coord_X = 5
					.Coord_Y = 45
					.Description = "Zona"
					.FieldName = "zona"
					.FieldType = "TEXTO"
					.isMandatory = True
					.Length = 250
					.Letter = ""
					.Read_Only = False
					.SectionType = "E"
					.TabIndex = 8
				End With
				col_fields.Add(field)

				field = New CLS_Template_Fields
				With field
					.Coord_X = 5
					.Coord_Y = 65
					.Description = "Campus"
					.FieldName = "campus"
					.FieldType = "TEXTO"
					.isMandatory = True
					.Length = 250
					.Letter = ""
					.Read_Only = False
					.SectionType = "E"
					.TabIndex = 12
				End With
				col_fields.Add(field)

				field = New CLS_Template_Fields
				With field
					.Coord_X = 5
					.Coord_Y = 85
					.Description = "Nivel Educ"
					.FieldName = "nivel"
					.FieldType = "TEXTO"
					.isMandatory = False
					.Length = 250
					.Letter = ""
					.Read_Only = False
					.SectionType = "E"
					.TabIndex = 16
				End With
				col_fields.Add(field)

				field = New CLS_Template_Fields
				With field
					.Coord_X = 5
					.Coord_Y = 105
					.Description = "Programa"
					.FieldName = "programa"
					.FieldType = "TEXTO"
					.isMandatory = False
					.Length = 250
					.Letter = ""
					.Read_Only = False
					.SectionType = "E"
					.TabIndex = 20
				End With
				col_fields.Add(field)

				' The second column starts at Coord_X 305 with Coord_Y reset to 5. Y rises by 20
				' per row, so rechazado, the tenth entry in this column, sits at 5 + 9 × 20 = 185.
				field = New CLS_Template_Fields
				With field
					.Coord_X = 305
					.Coord_Y = 5
					.Description = "Escuela"
					.FieldName = "escuela"
					.FieldType = "TEXTO"
					.isMandatory = False
					.Length = 250
					.Letter = ""
					.Read_Only = False
					.SectionType = "E"
					.TabIndex = 24
				End With
				col_fields.Add(field)

				field = New CLS_Template_Fields
				With field
					.Coord_X = 305
					.Coord_Y = 25
					.Description = "registro"
					.FieldName = "registro"
					.FieldType = "NUMERO"
					.isMandatory = False
					.Length = 50
					' Letters go to the NUMERO fields in tab order, starting at A with registro;
					' the key and TEXTO fields keep an empty Letter.
					.Letter = "A"
					.Read_Only = False
					.SectionType = "E"
					.TabIndex = 28
				End With
				col_fields.Add(field)

				field = New CLS_Template_Fields
				With field
					.Coord_X = 305
					.Coord_Y = 45
					.Description = "potencial"
					.FieldName = "potencial"
					.FieldType = "NUMERO"
					.isMandatory = False
					.Length = 50
					.Letter = "B"
					.Read_Only = False
					.SectionType = "E"
					.TabIndex = 32
				End With
				col_fields.Add(field)

				field = New CLS_Template_Fields
				With field
					.Coord_X = 305
					.Coord_Y = 65
					.Description = "prospecto"
					.FieldName = "prospecto"
					.FieldType = "NUMERO"
					.isMandatory = False
					.Length = 50
					.Letter = "C"
					.Read_Only = False
					.SectionType = "E"
					.TabIndex = 36
				End With
				col_fields.Add(field)

				field = New CLS_Template_Fields
				With field
					.Coord_X = 305
					.Coord_Y = 85
					.Description = "solicitante"
					.FieldName = "solicitante"
					.FieldType = "NUMERO"
					.isMandatory = False
					.Length = 50
					.Letter = "D"
					.Read_Only = False
					.SectionType = "E"
					.TabIndex = 40
				End With
				col_fields.Add(field)

				field = New CLS_Template_Fields
				With field
					.Coord_X = 305
					.Coord_Y = 105
					.Description = "admitido"
					.FieldName = "admitido"
					.FieldType = "NUMERO"
					.isMandatory = False
					.Length = 50
					.Letter = "E"
					.Read_Only = False
					.SectionType = "E"
					.TabIndex = 44
				End With
				col_fields.Add(field)

				field = New CLS_Template_Fields
				With field
					.Coord_X = 305
					.Coord_Y = 125
					.Description = "admitido no insc."
					.FieldName = "AdmitidoNoInsc"
					.FieldType = "NUMERO"
					.isMandatory = False
					.Length = 50
					.Letter = "F"
					.Read_Only = False
					.SectionType = "E"
					.TabIndex = 48
				End With
				col_fields.Add(field)

				field = New CLS_Template_Fields
				With field
					.Coord_X = 305
					.Coord_Y = 145
					.Description = "preinscrito"
					.FieldName = "preinscrito"
					.FieldType = "NUMERO"
					.isMandatory = False
					.Length = 50
					.Letter = "G"
					.Read_Only = False
					.SectionType = "E"
					.TabIndex = 52
				End With
				col_fields.Add(field)

				field = New CLS_Template_Fields
				With field
					.Coord_X = 305
					.Coord_Y = 165
					.Description = "inscrito"
					.FieldName = "inscrito"
					.FieldType = "NUMERO"
					.isMandatory = False
					.Length = 50
					.Letter = "H"
					.Read_Only = False
					.SectionType = "E"
					.TabIndex = 56
				End With
				col_fields.Add(field)

				field = New CLS_Template_Fields
				With field
					.Coord_X = 305
					.Coord_Y = 185
					.Description = "rechazado"
					.FieldName = "rechazado"
					.FieldType = "NUMERO"
					.isMandatory = False
					.Length = 50
					.Letter = "I"
					.Read_Only = False
					.SectionType = "E"
					.TabIndex = 60
				End With
				col_fields.Add(field)

				field = New CLS_Template_Fields
				With field
					' The third column at Coord_X 505 takes the last two counters, J and K, again
					' starting at Y 5 and stepping by 20.
					.Coord_X = 505
					.Coord_Y = 5
					.Description = "descartado"
					.FieldName = "descartado"
					.FieldType = "NUMERO"
					.isMandatory = False
					.Length = 50
					.Letter = "J"
					.Read_Only = False
					.SectionType = "E"
					.TabIndex = 64
				End With
				col_fields.Add(field)

				field = New CLS_Template_Fields
				With field
					.Coord_X = 505
					.Coord_Y = 25
					.Description = "rescatable"
					.FieldName = "rescatable"
					.FieldType = "NUMERO"
					.isMandatory = False
					.Length = 50
					.Letter = "K"
					.Read_Only = False
					.SectionType = "E"
					.TabIndex = 68
				End With
				col_fields.Add(field)

			Catch ex As Exception
				' Writes the message to the console and rethrows, so a failure surfaces to the
				' caller instead of returning a partly filled collection.
				Console.WriteLine("CLS_IND_EMBUDO.GetTemplateFieldStruct: " + ex.Message)
				Throw ex
			End Try
			' Reached only after all eighteen Add calls succeed.
			Return col_fields
		End Function

	End Class ' END class CLS_IND_EMBUDO
End Namespace
