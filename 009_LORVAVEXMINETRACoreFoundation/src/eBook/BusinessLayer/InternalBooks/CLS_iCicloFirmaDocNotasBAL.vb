' Business-layer book for the notes attached to each document in a signature cycle. It owns one
' CLS_iCicloFirmaDocNotasDAL, created in the constructor, and forwards every read, save, delete
' and cancel call to it. ConnectionString passes through to that DAL in both directions. Reads and
' saves log failures to the console and rethrow them with a prefixed message, while Delete and
' CancelarNota let DAL errors through unchanged. GetTemplateFieldStruct builds six header fields
' from comma-separated descriptors, and the IInternalBook members expose the constants.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook

Namespace eBook.BusinessLayer.InternalBooks

    ''' <summary>
    ''' Clase para almacenar las Notas/Observaciones de cada Documento en el ciclo de firmas.
    ''' </summary>
    Public Class CLS_iCicloFirmaDocNotasBAL : Inherits CLS_InternalBook
        Implements IInternalBook

#Region "Declaraciones"
        Public Const m_BookName As String = "iCicloFirmaDocNotas"
        ''' <summary>
        ''' Shared by all data methods of this instance. The ConnectionString property reads and
        ''' writes this object's own value.
        ''' </summary>
        Private iCicloFirmaDocNotasDAL As CLS_iCicloFirmaDocNotasDAL
        Public Const m_BookDescription As String = "Book para almacenar las Notas/Observaciones de cada Documento en el ciclo de firmas."
        Public Const m_Version As String = "4.4.7.2"
        ''' <summary>
        ''' FixedHeaderTable does not read this constant; it returns a literal True. Keep the two in
        ''' step if either changes.
        ''' </summary>
        Public Const m_FixedTableName As Boolean = True
        Public Sub New()
            iCicloFirmaDocNotasDAL = New CLS_iCicloFirmaDocNotasDAL
        End Sub
        Public Property ConnectionString As String
            Get
                Return Me.iCicloFirmaDocNotasDAL.ConnectionString
            End Get
            Set(ByVal value As String)
                Me.iCicloFirmaDocNotasDAL.ConnectionString = value
            End Set
        End Property

#End Region

        ''' <summary>
        ''' Fetches one note record by Id through the DAL. Failures are logged and rethrown as a
        ''' plain Exception whose message starts with "CLS_iCicloFirmaDocNotasBAL.GetEntityObject :
        ''' ".
        ''' </summary>
        Public Function GetEntityObject(ByVal Id As Integer) As CLS_iCicloFirmaDocNotasInfo
            Try
                Return Me.iCicloFirmaDocNotasDAL.GetEntityObject(Id)
            Catch ex As Exception
                Dim Msg As String = String.Format("CLS_iCicloFirmaDocNotasBAL.GetEntityObject : {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Function

        ''' <summary>
        ''' Returns the DataTable the DAL builds for one cycle and one document, passing the two ids
        ''' in the same order. Errors are rewrapped with the prefix
        ''' "CLS_iCicloFirmaDocNotasBAL.getNotasByIdDoc : ", so the original exception type is not
        ''' kept.
        ''' </summary>
        Public Function getNotasByIdDoc(ByVal IdCiclo As Integer, ByVal IdDocumento As Integer) As DataTable
            Try
                Return Me.iCicloFirmaDocNotasDAL.GetNotasByIdDoc(IdCiclo, IdDocumento)
            Catch ex As Exception
                Dim Msg As String = String.Format("CLS_iCicloFirmaDocNotasBAL.getNotasByIdDoc : {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Function

        ''' <summary>
        ''' Id 0 inserts and returns what the DAL Insert gives back. Any other Id updates and
        ''' returns that same Id; for example, Id 7 runs Update and returns 7. The passed object's
        ''' Id is not set after an insert, so callers use the return value.
        ''' </summary>
        Public Function Save(ByVal iCicloFirmaDocNotasInfo As CLS_iCicloFirmaDocNotasInfo) As Integer
            Dim result As Integer = 0
            Try
                ' Se verifica si el Documento no esta vacio
                If iCicloFirmaDocNotasInfo IsNot Nothing Then
                    Dim row As CLS_iCicloFirmaDocNotasInfo = iCicloFirmaDocNotasInfo

                    ' Se salva el documento
                    If iCicloFirmaDocNotasInfo.Id = 0 Then
                        result = Me.iCicloFirmaDocNotasDAL.Insert(iCicloFirmaDocNotasInfo)
                    Else
                        Me.iCicloFirmaDocNotasDAL.Update(iCicloFirmaDocNotasInfo)
                        result = row.Id
                    End If
                    ' Se manda la respuesta
                    Return result
                Else
                    ' This is caught by the Catch below and rethrown as
                    ' "CLS_iCicloFirmaDocNotasBAL.Save: " followed by this text.
                    Throw New Exception("No recibí el parámetro correcto para guardar los datos.")
                End If
            Catch ex As Exception
                Dim Msg As String = String.Format("CLS_iCicloFirmaDocNotasBAL.Save: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Function

        ''' Metodo delete normal
        Public Function Delete(ByVal Id As Integer) As Integer
            ' There is no Try, so the DAL's exceptions and return value reach the caller as they
            ' are.
            Return Me.iCicloFirmaDocNotasDAL.Delete(Id)
        End Function

        Public Function CancelarNota(ByVal Id As Integer) As Integer
            ' A DAL call separate from Delete, with no error wrapping. Its result is passed back
            ' unchanged.
            Return Me.iCicloFirmaDocNotasDAL.CancelarNota(Id)
        End Function


        Public ReadOnly Property BookName As String Implements IInternalBook.BookName
            Get
                Return Me.m_BookName
            End Get
        End Property

        Public ReadOnly Property BookDescription As String Implements IInternalBook.BookDescription
            Get
                Return Me.m_BookDescription
            End Get
        End Property

        Public ReadOnly Property Version As String Implements IInternalBook.Version
            Get
                Return Me.m_Version
            End Get
        End Property

        Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
            Get
                ' A literal True, independent of m_FixedTableName.
                Return True
            End Get
        End Property

        '####### Plantilla ####
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            'Se crea la Lista de Negocios Cancelado
            Dim datosLista As New List(Of String)

            'Campos del Ecabezado
            datosLista.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "IdCiclo", "IdCiclo", "Numero", "0", "0", "No", "E"))
            ' Descriptors are Name, Description, Type, Length, BaseField, Mandatory, Section. The
            ' loop splits on commas, so values must not contain one. All six fields are in the
            ' header section.
            datosLista.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "BookIdDoc", "BookIdDoc", "Numero", "0", "0", "No", "E"))
            datosLista.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "IdDocumento", "IdDocumento", "Numero", "0", "0", "No", "E"))
            datosLista.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "ClaveUsuario", "ClaveUsuario", "Texto", "100", "0", "No", "E"))
            datosLista.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "Nota", "Nota", "Texto", "400", "0", "No", "E"))
            ' Cancelado is a SINO field placed in the header section here, not in the detail
            ' section.
            datosLista.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "Cancelado", "Cancelado", "SINO", "0", "0", "No", "E"))


            ' Six fields are laid out 20 units apart with tab steps of 5. Because both counters
            ' grow before use, IdCiclo gets Y 25 and TabIndex 5, and Cancelado gets Y 125 and
            ' TabIndex 30.
            Dim Estructura As New CLS_Template_Field_Collection
            Dim CoordY As Double = 5
            Dim DifCoordY As Double = 20
            Dim CoordTab As Double = 0
            Dim DifCoordTab As Double = 5
            For Each dato As String In datosLista
                Dim campo As New CLS_Template_Fields
                Dim aux As String() = dato.Split(","c)
                CoordY += DifCoordY
                CoordTab += DifCoordTab
                campo.Coord_X = 5
                campo.Coord_Y = CInt(CoordY)
                campo.TabIndex = CInt(CoordTab)
                campo.Hide = False
                ' Only "Si" marks a field mandatory. All entries here say "No".
                campo.isMandatory = If(aux(5) = "Si", True, False)
                campo.FieldName = aux(0)
                campo.Description = aux(1)
                'Evaluacion del Tipo de Dato
                Select Case aux(2)
                    ' Maps the descriptor type to FieldType; unlisted type texts set nothing.
                    ' NUMERO fields also get an empty Letter.
                    Case "Texto"
                        campo.FieldType = "TEXTO"
                    Case "Clave"
                        campo.FieldType = "CLAVE"
                    Case "Numero"
                        campo.FieldType = "NUMERO"
                        campo.Letter = ""
                    Case "Fecha"
                        campo.FieldType = "FECHA"
                    Case "Archivo"
                        campo.FieldType = "ARCHIVO"
                    Case "SINO"
                        campo.FieldType = "SINO"
                End Select
                'Evaluacion de la longitud del campo
                If aux(3) <> "0" Then campo.Length = CInt(aux(3))
                'Evaluacion del Campo Base de la longitud del campo
                If aux(4) <> "0" Then campo.BaseField = CInt(aux(4))
                ' Width is at least 112, with no upper limit in this book. Nota (400) gets 400,
                ' ClaveUsuario (100) gets 112, and numeric fields with length 0 get 112.
                campo.Width = If(CInt(aux(3)) > 112, CInt(aux(3)), 112)
                campo.Read_Only = False
                campo.DefaultValue = ""


                'Se Asigna la seccion del Campo
                If aux(6) = "E" Then
                    ' A section code other than E or D leaves SectionType and ActualizaChecka
                    ' unassigned.
                    campo.SectionType = "E"c
                    campo.ActualizaChecka = True
                ElseIf aux(6) = "D" Then
                    campo.SectionType = "D"c
                    campo.ActualizaChecka = True
                End If
                Estructura.Add(campo)
            Next
            ' Fields are returned in list order, matching their tab order.
            Return Estructura
        End Function

    End Class

End Namespace
