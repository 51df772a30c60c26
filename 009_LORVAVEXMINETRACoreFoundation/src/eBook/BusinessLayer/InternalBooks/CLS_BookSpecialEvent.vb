' Exposes the internal book that holds book event settings. Shared methods pass
' BookSpecialEventInfo objects between callers and the DataLayer class of the same name. The
' instance members satisfy IInternalBook, so the book can describe itself and its edit form. Save
' runs ConfigurationIsValid before choosing Insert or Update by Id, so nothing reaches the data
' layer unless BookId, EventTypeId and xBookDelegateName pass. GetTemplateFieldStruct lays out six
' form fields, three of whose FieldName values match the properties that Save checks. No state is
' kept between calls; the constants only feed the read-only properties.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook.BusinessLayer.InternalBooks
    ''' <summary>
    ''' Esta Clase es Interna y no aparece en la lista de iBooks
    ''' </summary>
    Public Class CLS_BookSpecialEvent
        Implements IInternalBook

#Region " Propiedades Privadas "
        Private Const m_BookDescription As String = "Eventos de los Books"
        Private Const m_Version As String = "4.0.2.3"
        ''' <summary>
        ''' Public, unlike the two constants above, and handed out unchanged by FixedHeaderTable.
        ''' </summary>
        Public Const m_FixedTableName As Boolean = True
#End Region

#Region " Propiedades Públicas "

#End Region

#Region " Métodos Públicos "

        ''' <summary>
        ''' A plain pass-through: there is no Try here, so any exception from the data layer reaches
        ''' the caller as thrown, without the prefix that Save adds.
        ''' </summary>
        Public Shared Function GetEntityObject(ByVal Id As Integer) As BookSpecialEventInfo
            Return DataLayer.InternalBooks.CLS_BookSpecialEvent.GetEntityObject(Id)
        End Function

        ''' <summary>
        ''' Returns the key from Insert when Id is 0 and Update's result for any other Id, so a
        ''' negative Id is also sent to Update. A Nothing argument skips both branches and the
        ''' function ends with Integer's default, 0.
        ''' </summary>
        Public Shared Function Save(ByVal SpecialEventInfo As BookSpecialEventInfo) As Integer
            Try
                If Not SpecialEventInfo Is Nothing Then
                    With SpecialEventInfo
                        ' ConfigurationIsValid never returns False: it returns True or throws, so
                        ' in practice this test only lets exceptions divert the flow into the
                        ' Catch below.
                        If ConfigurationIsValid(SpecialEventInfo) Then
                            If .Id = 0 Then
                                Return DataLayer.InternalBooks.CLS_BookSpecialEvent.Insert(SpecialEventInfo)
                            Else
                                Return DataLayer.InternalBooks.CLS_BookSpecialEvent.Update(SpecialEventInfo)
                            End If
                        End If
                    End With
                End If

            Catch ex As Exception
                Dim strMsj As String
                ' Validation errors arrive here too, because ConfigurationIsValid throws instead
                ' of returning False. The message is logged to the console and rethrown as a plain
                ' Exception carrying this prefix.
                strMsj = String.Format("CLS_BookSpecialEvent.Save: {0}", ex.Message)
                Console.WriteLine(strMsj)
                Throw New Exception(strMsj)
            End Try
        End Function
        ''' <summary>
        ''' Checks run in order and the first failure throws, so one call reports one message.
        ''' BookId must be at least 1, but EventTypeId 0 passes and only negatives fail: for example
        ''' -1 throws "Debe seleccionar un tipo de evento válido.". A Nothing argument skips every
        ''' check and returns True.
        ''' </summary>
        Private Shared Function ConfigurationIsValid(ByVal SpecialEventInfo As BookSpecialEventInfo) As Boolean
            Try
                If Not SpecialEventInfo Is Nothing Then
                    With SpecialEventInfo
                        If Not .BookId > 0 Then Throw New Exception("Debe seleccionar un book válido.")
                        If Not .EventTypeId >= 0 Then Throw New Exception("Debe seleccionar un tipo de evento válido.")
                        ' Required here, and the template field marks it as mandatory as well.
                        If String.IsNullOrEmpty(.xBookDelegateName) Then Throw New Exception("Debe indicar la función que controla este evento.")
                    End With
                End If

                Return True
            Catch ex As Exception
                Dim strMsj As String
                ' Labelled with Save's name, which is the only caller in this class.
                strMsj = String.Format("CLS_BookSpecialEvent.Save: {0}", ex.Message)
                Console.WriteLine(strMsj)
                Throw New Exception(strMsj)
            End Try
        End Function


        ''' <summary>
        ''' Regresa las configuraciones de Eventos según el filtro solicitado
        ''' </summary>
        Public Shared Function FindBy(ByVal SpecialEventInfo As BookSpecialEventInfo) As List(Of BookSpecialEventInfo)
            ' The filter object goes straight to the data layer, which decides how its properties
            ' are matched.
            Return DataLayer.InternalBooks.CLS_BookSpecialEvent.FindBy(SpecialEventInfo)
        End Function

#End Region

#Region "Propiedades exclusivas de este Book"

        Public ReadOnly Property BookName() As String Implements IInternalBook.BookName
            Get
                ' A literal rather than a constant, unlike the description and version below.
                Return "iSpecialEvent_Sist"
            End Get
        End Property

        Public ReadOnly Property BookDescription() As String Implements IInternalBook.BookDescription
            Get
                Return m_BookDescription
            End Get
        End Property

        Public ReadOnly Property Version() As String Implements IInternalBook.Version
            Get
                Return m_Version
            End Get
        End Property

        Public ReadOnly Property FixedHeaderTable() As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return m_FixedTableName
            End Get
        End Property

        ''' <summary>
        ''' Builds the event edit form, with a new collection on every call. BookId, EventTypeId and
        ''' xBookDelegateName are the mandatory fields, in line with the checks in
        ''' ConfigurationIsValid. Coord_Y goes
        ''' down the form in steps of 20, starting at 5.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As BusinessLayer.CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Dim TemplateField As CLS_Template_Fields
            Dim strResult As CLS_Template_Field_Collection = Nothing

            Try
                Dim TemplateFieldCollection As New CLS_Template_Field_Collection

                TemplateField = New CLS_Template_Fields

                With TemplateField
                    ' BaseField is set only on the first two fields (1 and 2); the other four keep
                    ' whatever CLS_Template_Fields starts with.
                    .BaseField = 1
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "Id Book"
                    .FieldName = "BookId"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    ' The numeric fields take Letters A, B and C in order; the three text fields
                    ' leave Letter empty.
                    .Letter = "A"
                    .Read_Only = False
                    .SectionType = "E"c
                    ' TabIndex runs 0, 4, 8 for the numeric fields, then 12, 13, 14 for the text
                    ' ones, so tab order matches the top-to-bottom layout.
                    .TabIndex = 0
                End With

                TemplateFieldCollection.Add(TemplateField)

                ' A fresh instance for each field, so the With block below does not alter the
                ' field already added.
                TemplateField = New CLS_Template_Fields

                With TemplateField
                    .BaseField = 2
                    .Coord_X = 5
                    .Coord_Y = 25
                    .Description = "Id Vista"
                    .FieldName = "ViewId"
                    .FieldType = "NUMERO"
                    ' ViewId is the only optional numeric field, and ConfigurationIsValid does not
                    ' check it.
                    .isMandatory = False
                    .Length = 50
                    .Letter = "B"
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 4
                End With

                TemplateFieldCollection.Add(TemplateField)

                TemplateField = New CLS_Template_Fields

                With TemplateField
                    .Coord_X = 5
                    .Coord_Y = 45
                    .Description = "Tipo Evento"
                    .FieldName = "EventTypeId"
                    .FieldType = "NUMERO"
                    .isMandatory = True
                    .Length = 50
                    .Letter = "C"
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 8
                End With

                TemplateFieldCollection.Add(TemplateField)

                TemplateField = New CLS_Template_Fields

                With TemplateField
                    .Coord_X = 5
                    .Coord_Y = 65
                    .Description = "Procedimiento"
                    .FieldName = "xBookDelegateName"
                    .FieldType = "TEXTO"
                    .isMandatory = True
                    ' The delegate name allows 100 characters; the two parameter fields below
                    ' allow 400 each.
                    .Length = 100
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 12
                End With

                TemplateFieldCollection.Add(TemplateField)

                TemplateField = New CLS_Template_Fields

                With TemplateField
                    .Coord_X = 5
                    .Coord_Y = 85
                    .Description = "Parametros de entrada"
                    .FieldName = "InParameters"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 400
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 13
                End With

                TemplateFieldCollection.Add(TemplateField)

                TemplateField = New CLS_Template_Fields

                With TemplateField
                    .Coord_X = 5
                    .Coord_Y = 105
                    .Description = "Parametros de salida"
                    .FieldName = "OutParameters"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Length = 400
                    .Letter = ""
                    .Read_Only = False
                    .SectionType = "E"c
                    .TabIndex = 14
                End With

                TemplateFieldCollection.Add(TemplateField)

                Return TemplateFieldCollection

            Catch ex As Exception
                ' Logs with the runtime type name, so a subclass would report its own name, then
                ' rethrows the caught exception.
                Console.WriteLine(String.Format("{0}.GetTemplateFieldStruct: {1}", Me.GetType.Name, ex.Message))
                Throw ex
            End Try

            Return strResult
        End Function

#End Region

    End Class
End Namespace
