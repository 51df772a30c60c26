' Business-layer book for the iCicloFirmaAnticipo records. It owns one CLS_iCicloFirmaAnticipoDAL,
' created in the constructor, and hands reads, saves and deletes straight to it. Errors from reads
' and saves are logged and rewrapped. ConnectionString is not kept here: getting or setting it
' goes to that same DAL instance, which all the data calls use. The IInternalBook members report
' the constants below. GetTemplateFieldStruct turns a list of comma-separated field descriptors
' into a laid-out CLS_Template_Field_Collection with header (E) and detail (D) sections.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook

Namespace eBook.BusinessLayer.InternalBooks

    ''' <summary>
    ''' 1. Nombre de la clase
    ''' 2. Descripción: Clase para anticipos de firmas.
    ''' 4. Elaboración: 2016/02/25
    ''' 5. Versión del libro: 1.0.0.0
    ''' 6. Nombre de la tabla principal: iCicloFirmaAnticipo
    ''' </summary>
    Public Class CLS_iCicloFirmaAnticipoBAL : Inherits CLS_InternalBook
        Implements IInternalBook

#Region "Declaraciones"
        ''' <summary>
        ''' One DAL instance per object, used by every data method here. ConnectionString reads and
        ''' writes go to it.
        ''' </summary>
        Private iCicloFirmaAnticipoDAL As CLS_iCicloFirmaAnticipoDAL
        ''' <summary>
        ''' The constants are Public, so other code can read the book metadata without an instance.
        ''' The IInternalBook properties below return them.
        ''' </summary>
        Public Const m_BookName As String = "iCicloFirmaAnticipo"
        Public Const m_BookDescription As String = "Anticipo de firmas."
        Public Const m_Version As String = "1.0.0.0"
        ''' <summary>
        ''' FixedHeaderTable does not read this constant; it returns a literal True. Both agree now,
        ''' so a change to one must be matched in the other.
        ''' </summary>
        Public Const m_FixedTableName As Boolean = True
        Public Sub New()
            iCicloFirmaAnticipoDAL = New CLS_iCicloFirmaAnticipoDAL
        End Sub
        Public Property ConnectionString As String
            Get
                Return Me.iCicloFirmaAnticipoDAL.ConnectionString
            End Get
            Set(ByVal value As String)
                Me.iCicloFirmaAnticipoDAL.ConnectionString = value
            End Set
        End Property

#End Region

        ''' <summary>
        ''' Fetches one record by Id through the DAL. Any failure is written to the console and
        ''' rethrown as a new Exception with the message prefixed by the class and method name.
        ''' Callers therefore get a plain Exception rather than the original type.
        ''' </summary>
        Public Function GetEntityObject(ByVal Id As Integer) As CLS_iCicloFirmaAnticipoInfo
            Try
                Return Me.iCicloFirmaAnticipoDAL.GetEntityObject(Id)
            Catch ex As Exception
                Dim Msg As String = String.Format("CLS_iCicloFirmaAnticipoBAL.GetEntityObject : {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Function

        ''' <summary>
        ''' Chooses insert or update from the Id: 0 means a new record, any other value an existing
        ''' one. With Id 0, the result is whatever the DAL Insert returns. With Id 12, the DAL
        ''' Update runs and 12 is returned. The passed object's Id is not changed on insert, so the
        ''' caller takes the new Id from the return value.
        ''' </summary>
        Public Function Save(ByVal iCicloFirmaAnticipoInfo As CLS_iCicloFirmaAnticipoInfo) As Integer
            Dim result As Integer = 0
            Try
                ' Se verifica si el Documento no esta vacio
                If iCicloFirmaAnticipoInfo IsNot Nothing Then
                    Dim row As CLS_iCicloFirmaAnticipoInfo = iCicloFirmaAnticipoInfo

                    ' Se salva el documento
                    If iCicloFirmaAnticipoInfo.Id = 0 Then
                        result = Me.iCicloFirmaAnticipoDAL.Insert(iCicloFirmaAnticipoInfo)
                    Else
                        Me.iCicloFirmaAnticipoDAL.Update(iCicloFirmaAnticipoInfo)
                        result = row.Id
                    End If
                    ' Se manda la respuesta
                    Return result
                Else
                    ' This is thrown inside the Try, so the Catch below rewraps it. The caller
                    ' sees "CLS_iCicloFirmaAnticipoBAL.Save: No recibí el parámetro correcto para
                    ' guardar los datos."
                    Throw New Exception("No recibí el parámetro correcto para guardar los datos.")
                End If
            Catch ex As Exception
                Dim Msg As String = String.Format("CLS_iCicloFirmaAnticipoBAL.Save: {0}", ex.Message)
                Console.WriteLine(Msg)
                Throw New Exception(Msg)
            End Try
        End Function

        ''' Metodo delete normal
        Public Function Delete(ByVal Id As Integer) As Integer
            ' There is no Try here, so DAL exceptions reach the caller unwrapped. The returned
            ' integer is what the DAL Delete reports.
            Return Me.iCicloFirmaAnticipoDAL.Delete(Id)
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
                Return True
            End Get
        End Property

        '################################################
        '####                Plantilla      #####
        '################################################
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            'Se crea la Lista de Negocios
            Dim datosLista As New List(Of String)

            'Campos del Ecabezado
            datosLista.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "Iniciales", "Iniciales", "Texto", "100", "0", "No", "E"))
            ' Each descriptor is Name, Description, Type, Length, BaseField, Mandatory, Section.
            ' The loop splits on commas, so no value may contain a comma, or every later column
            ' shifts.
            datosLista.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "MotivoAnticipo", "MotivoAnticipo", "Texto", "400", "0", "No", "E"))
            datosLista.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "FechaAnticipo", "FechaAnticipo", "Fecha", "0", "0", "No", "E"))
            datosLista.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "CicloId", "CicloId", "Numero", "0", "0", "No", "E"))
            datosLista.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "GrupoFirmanteId", "GrupoFirmanteId", "Numero", "0", "0", "No", "E"))
            datosLista.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "OrdenPasoOrigen", "OrdenPasoOrigen", "Numero", "0", "0", "No", "E"))
            datosLista.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "OrdenPasoDestino", "OrdenPasoDestino", "Numero", "0", "0", "No", "E"))
            datosLista.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "ClaveSerie", "ClaveSerie", "Texto", "100", "0", "No", "E"))
            datosLista.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "FolioSerie", "FolioSerie", "Numero", "0", "0", "No", "E"))
            datosLista.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "DescripcionAnticipo", "DescripcionAnticipo", "Texto", "200", "0", "No", "E"))

            ' From here on the entries go to the detail section (D). The ten above are header
            ' fields (E).
            datosLista.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "Cancelado", "Candelado", "SINO", "0", "0", "No", "D"))
            datosLista.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "IdDocto", "IdDocto", "Numero", "0", "0", "No", "D"))
            datosLista.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "BookNumId", "BookNumId", "Numero", "0", "0", "No", "D"))
            datosLista.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "FolioSerieAnticipo", "FolioSerieAnticipo", "Numero", "0", "0", "No", "D"))
            datosLista.Add(String.Format("{0},{1},{2},{3},{4},{5},{6}", "Procesado", "Procesado", "SINO", "0", "0", "No", "D"))

            ' Layout counters. Each field sits 20 units below the previous one, and its tab index
            ' grows by 5. Both counters are increased before use, so the first field (Iniciales)
            ' gets Y 25 and TabIndex 5. The fifteenth (Procesado) gets Y 305 and TabIndex 75.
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
                ' Only the exact text "Si" makes a field mandatory. Every entry here says "No", so
                ' none is.
                campo.isMandatory = If(aux(5) = "Si", True, False)
                campo.FieldName = aux(0)
                campo.Description = aux(1)
                'Evaluacion del Tipo de Dato
                Select Case aux(2)
                    ' Maps the descriptor type to the uppercase FieldType. A type text not listed
                    ' leaves FieldType unassigned here. Numeric fields also get an empty Letter.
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
                ' Width is the declared length kept between 112 and 500. MotivoAnticipo (400) gets
                ' 400, Iniciales (100) gets 112, and length-0 entries such as FechaAnticipo get
                ' 112. A length that is not a whole number makes CInt throw.
                campo.Width = If(CInt(aux(3)) > 112, If(CInt(aux(3)) > 500, 500, CInt(aux(3))), 112)
                campo.Read_Only = False
                campo.DefaultValue = ""

                'Se Asigna la seccion del Campo
                If aux(6) = "E" Then
                    ' Both sections set ActualizaChecka. A section code other than E or D leaves
                    ' SectionType and ActualizaChecka unassigned.
                    campo.SectionType = "E"c
                    campo.ActualizaChecka = True
                ElseIf aux(6) = "D" Then
                    campo.SectionType = "D"c
                    campo.ActualizaChecka = True
                End If
                Estructura.Add(campo)
            Next
            ' Fields come out in list order, which is also their rising tab order.
            Return Estructura
        End Function

    End Class

End Namespace
