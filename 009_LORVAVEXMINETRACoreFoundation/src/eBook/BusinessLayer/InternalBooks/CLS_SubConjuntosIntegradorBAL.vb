' Business layer for the records that relate an integrador to a subconjunto. Every data call goes
' to shared methods of CLS_SubConjuntosIntegradorDAL, so the class keeps no state of its own. Save
' validates the record and then inserts it or updates it depending on its Id. The template part
' describes a three-field header layout for the book.
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.BusinessLayer

Namespace eBook.BusinessLayer.InternalBooks
    Public Class CLS_SubConjuntosIntegradorBAL
        Inherits CLS_InternalBook
        Implements IInternalBook

        Public Const m_BookName As String = "iIntegradorSubConjuntos"
        Public Const m_BookDescription As String = "Subconjuntos del Integrador"
        Private Const m_Version As String = "3.6.5.3"
        Public Const m_FixedTableName As Boolean = True


        Public ReadOnly Property BookName As String Implements IInternalBook.BookName
            Get
                Return m_BookName
            End Get
        End Property

        Public ReadOnly Property BookDescription As String Implements IInternalBook.BookDescription
            Get
                Return m_BookDescription
            End Get
        End Property


        ''' <summary>
        ''' Fetches the entity by its Id directly from the DAL, with no extra checks here.
        ''' </summary>
        Public Function GetEntityObject(Id As Integer) As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubConjuntosIntegradorInfo
            Return LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks.CLS_SubConjuntosIntegradorDAL.GetEntityObject(Id)
        End Function

        ''' <summary>
        ''' Returns the relation Id the DAL finds for this pair of integrador and subconjunto Ids.
        ''' </summary>
        Public Function GetIdRelacion_IntegradorIdSubConjuntoId(idIntegrador As Integer, idSubconjunto As Integer) As Integer
            Return LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks.CLS_SubConjuntosIntegradorDAL.GetIdRelacion_IntegradorIdSubConjuntoId(idIntegrador, idSubconjunto)
        End Function

        ''' <summary>
        ''' A Nothing argument skips everything, and the function ends without a Return, giving 0.
        ''' An Id of 0 is inserted and the DAL's result is returned. Any other Id is updated and
        ''' that Id is returned. Failures are logged and rethrown with this method's name in front.
        ''' </summary>
        Public Function Save(SubConjuntosIntegrador As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubConjuntosIntegradorInfo) As Integer
            Try
                If SubConjuntosIntegrador IsNot Nothing Then
                    With SubConjuntosIntegrador
                        ' This either throws or returns True, so the insert-or-update branch
                        ' always runs for a non-null record.
                        If ConfigurationIsValid(SubConjuntosIntegrador) Then
                            If .Id = 0 Then
                                Return LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks.CLS_SubConjuntosIntegradorDAL.Insert(SubConjuntosIntegrador)
                            Else
                                LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks.CLS_SubConjuntosIntegradorDAL.Update(SubConjuntosIntegrador)
                                Return SubConjuntosIntegrador.Id
                            End If
                        End If
                    End With
                End If
            Catch ex As Exception
                Dim Msg As String = String.Format("CLS_SubConjuntosIntegradorBAL.Save: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Function
        ''' <summary>
        ''' Rejects a Nothing or empty IntegradorId or SubconjuntoId by throwing. A Nothing record
        ''' passes and returns True. Because Save wraps the message again, a missing IntegradorId
        ''' reaches the caller as "CLS_SubConjuntosIntegradorBAL.Save:
        ''' CLS_SubConjuntosIntegradorBAL.ConfigurationIsValid: Debe especificar el IdIntegrador de
        ''' esta relación."
        ''' </summary>
        Private Function ConfigurationIsValid(SubConjuntosIntegrador As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubConjuntosIntegradorInfo) As Boolean
            Try

                If SubConjuntosIntegrador IsNot Nothing Then
                    With SubConjuntosIntegrador
                        If String.IsNullOrEmpty(.IntegradorId) Then
                            Throw New Exception("Debe especificar el IdIntegrador de esta relación.")
                        End If
                        If String.IsNullOrEmpty(.SubconjuntoId) Then
                            Throw New Exception("Debe especificar la IdSubconjunto de esta relación.")
                        End If
                    End With
                End If

                Return True

            Catch ex As Exception
                Dim Msg As String = String.Format("CLS_SubConjuntosIntegradorBAL.ConfigurationIsValid: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Function

        ''' <summary>
        ''' Passes the sample record straight to the DAL's FindBy; how records are matched is
        ''' decided there.
        ''' </summary>
        Public Function FindBy(SubConjuntosIntegrador As LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubConjuntosIntegradorInfo) As List(Of LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks.CLS_SubConjuntosIntegradorInfo)
            Return LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks.CLS_SubConjuntosIntegradorDAL.FindBy(SubConjuntosIntegrador)
        End Function

        ''' <summary>
        ''' Returns the DAL's table of rows for the given integrador configuration Id.
        ''' </summary>
        Public Function getSimpleTableByIdConfig(ByVal IdIntegradorConfig As Integer) As DataTable
            Return LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks.CLS_SubConjuntosIntegradorDAL.getSimpleTableByIdConfig(IdIntegradorConfig)
        End Function

#Region "Template Data"
        Public ReadOnly Property Version As String Implements IInternalBook.Version
            Get
                Return m_Version
            End Get
        End Property

        ''' <summary>
        ''' Returns the literal True; it does not read m_FixedTableName.
        ''' </summary>
        Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Builds three fields, all optional and in SectionType "E", stacked at x 5 with y values
        ''' 5, 25 and 45, so each is 20 units below the one before. The first two are NUMERO fields
        ''' 50 wide. The third is a read-only TEXTO field 100 wide with a length of 500. Errors are
        ''' logged and rethrown.
        ''' </summary>
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Dim TemplateFieldCollection As CLS_Template_Field_Collection = Nothing
            Try
                Dim TemplateFields As New CLS_Template_Field_Collection
                Dim NewField As New CLS_Template_Fields()

                With NewField
                    .Coord_X = 5
                    .Coord_Y = 5
                    .Description = "IdIntegrador: "
                    .FieldName = "IntegradorId"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .SectionType = "E"
                    .Width = 50
                End With
                TemplateFields.Add(NewField)

                ' A new instance is needed for each field; changing the one already added would
                ' alter the entry that is already in the collection.
                NewField = New CLS_Template_Fields()
                With NewField
                    .Coord_X = 5
                    .Coord_Y = 25
                    .Description = "IdSubconjunto: "
                    .FieldName = "SubconjuntoId"
                    .FieldType = "NUMERO"
                    .isMandatory = False
                    .SectionType = "E"
                    .Width = 50
                End With
                TemplateFields.Add(NewField)

                NewField = New CLS_Template_Fields()
                With NewField
                    .Coord_X = 5
                    .Coord_Y = 45
                    .Description = "Nombre Subconjunto: "
                    .FieldName = "SubconjuntoName"
                    .FieldType = "TEXTO"
                    .isMandatory = False
                    .Read_Only = True
                    .SectionType = "E"
                    .Width = 100
                    .Length = 500
                End With
                TemplateFields.Add(NewField)

                TemplateFieldCollection = TemplateFields
            Catch ex As Exception
                Console.WriteLine(String.Format("CLS_SubConjuntosIntegradorBAL.GetTemplateFieldStruct: {0}", ex.Message))
                Throw ex
            End Try
            Return TemplateFieldCollection
        End Function
#End Region

    End Class
End Namespace
