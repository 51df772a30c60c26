' Records the signature history of documents as an internal eBook. Data calls go straight to one
' CLS_HistorialDeFirmasDAL, which the constructor creates, and Save chooses insert or update from
' the entity's Id. Three builder methods create CLS_HistorialDeFirmasInfo objects in memory
' without saving them, and the result can then be passed to Save. CreateFirma and
' CreateRegistroHistorialFirmasWF shape a new entry, while UpdateRegistroHistorialFirmasWF also
' produces an encrypted signature string and normalizes the cancellation fields.
' GetTemplateFieldStruct describes the stored fields to the eBook engine, and the book's identity
' comes from constants.
Imports Microsoft.VisualBasic
Imports System.Data

Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA.BusinessLayer

Namespace eBook.BusinessLayer.InternalBooks

''' <summary>
''' Every data method returns the DAL's result unchanged, so nulls, empty tables and exceptions all
''' come from the data layer.
''' </summary>
Public Class CLS_HistorialDeFirmasBAL : Inherits CLS_InternalBook
        Implements IInternalBook

#Region " Variables "
    Public Const m_BookName As String = "iHistorialDeFirmas" 'eBook name
    Public Const m_BookDescription As String = "Historial de firmas del documento." 'eBook description.
    Public Const m_Version As String = "4.4.6.1" 'eBook version
#End Region

#Region " Public Variables "
    ''' <summary>
    ''' This DAL is shared by every data method and by ConnectionString, which reads and writes the
    ''' DAL's value instead of keeping its own.
    ''' </summary>
    Private m_HistorialDeFirmasDAL As CLS_HistorialDeFirmasDAL

#End Region

#Region " Constructors "
    ''' <summary>
    ''' Standar constructor.
    ''' </summary>
    Public Sub New()
        m_HistorialDeFirmasDAL = New CLS_HistorialDeFirmasDAL()
    End Sub

#End Region

#Region " Properties "
#End Region

#Region " Methods "
#Region " Public Methods "

    ''' <summary>
    ''' The overloads are chosen by argument type: a DataRow is mapped to an entity, no argument
    ''' returns a DataTable, and an Integer or a String is resolved to one entity.
    ''' </summary>
    Public Function GetEntityObject(ByVal Row As System.Data.DataRow) As CLS_HistorialDeFirmasInfo
        Return m_HistorialDeFirmasDAL.GetEntityObject(Row)
    End Function

    Public Function GetEntityObject() As DataTable
        Return m_HistorialDeFirmasDAL.GetEntityObject()
    End Function
    Public Function GetEntityObject(ByVal Id As Integer) As CLS_HistorialDeFirmasInfo
        Return m_HistorialDeFirmasDAL.GetEntityObject(Id)
    End Function
    ''' <summary>
    ''' Unlike the Integer overload, this one converts the code with CInt and uses it as an Id. For
    ''' example, "12" looks up Id 12, text with a fraction is rounded by CInt, and non-numeric text
    ''' raises an InvalidCastException before the DAL is called.
    ''' </summary>
    Public Function GetEntityObject(ByVal Code As String) As CLS_HistorialDeFirmasInfo
        Return m_HistorialDeFirmasDAL.GetEntityObject(CInt(Code))
    End Function

    ''' <summary>
    ''' An Id of 0 runs Insert and returns its result. Any other Id runs Update and returns that
    ''' same Id. A Nothing argument reaches the update branch.
    ''' </summary>
    Public Function Save(ByVal HistorialDeFirmasINFO As CLS_HistorialDeFirmasInfo) As Integer
        If Not HistorialDeFirmasINFO Is Nothing AndAlso _
           HistorialDeFirmasINFO.Id = 0 Then
            Return m_HistorialDeFirmasDAL.Insert(HistorialDeFirmasINFO)
        Else
            m_HistorialDeFirmasDAL.Update(HistorialDeFirmasINFO)
            Return HistorialDeFirmasINFO.Id
        End If
    End Function

    Public Function Delete(ByVal Id As Integer) As Integer
        Return m_HistorialDeFirmasDAL.Delete(Id)
    End Function

    ''' <summary>
    ''' Lists the history rows of one signer group, with the parameter named code passed to the DAL
    ''' as the group value.
    ''' </summary>
    Public Function GetEntityObjectByGroup(ByVal code As Integer) As DataTable
        Return m_HistorialDeFirmasDAL.GetEntityObjectByGrupo(code)

    End Function

    ''' <summary>
    ''' Combines four filters (cycle, document, initials and group), and all four values go to the
    ''' DAL exactly as given.
    ''' </summary>
    Public Function GetEntityObjectByCicloDocumento(ByVal CicloId As Integer, ByVal DocId As Integer, ByVal Iniciales As String, ByVal IdGrupo As Integer) As DataTable
        Return m_HistorialDeFirmasDAL.getEntityObjectByCicloDocumentoDataTable(CicloId, DocId, Iniciales, IdGrupo)

    End Function

    ''' <summary>
    ''' Lists the history of one cycle and group pair as a DataTable.
    ''' </summary>
    Public Function GetEntityObjectByCicloGrupo(ByVal CicloId As Integer, ByVal GrupoId As Integer) As DataTable
        Return m_HistorialDeFirmasDAL.getEntityObjectsbyCicloGrupo(CicloId, GrupoId)
    End Function
#End Region
#End Region

#Region " IInternalBook Implementation "
    ''' <summary>
    ''' This constant backs FixedHeaderTable, so the book always reports True.
    ''' </summary>
    Public Const m_FixedTableName As Boolean = True

    Public Property ConnectionString As String
        Get
            Return m_HistorialDeFirmasDAL.ConnectionString
        End Get
        Set(value As String)
            m_HistorialDeFirmasDAL.ConnectionString = value
        End Set
    End Property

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

    Public ReadOnly Property Version As String Implements IInternalBook.Version
        Get
            Return m_Version
        End Get
    End Property

    Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
        Get
            Return m_FixedTableName
        End Get
    End Property

    ''' <summary>
    ''' Each call builds a new collection of new field objects, so changing a returned collection
    ''' does not affect later calls.
    ''' </summary>
    Public Function GetTemplateFieldStruct() As CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
        Dim TemplateFieldCol As New CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection
        Dim Field As CLS_Template_Fields


        ' Every field sits at Coord_X 5 with SectionType "E" and an empty Letter. Only FechaVisto,
        ' GrupoFirmante, Iniciales and IdDocumento carry a non-zero BaseField.
        Field = New CLS_Template_Fields
        With Field
            .BaseField = 2
            .Coord_X = 5
            .Coord_Y = 25
            .Description = "Fecha Visto"
            .FieldName = "FechaVisto"
            .FieldType = "FECHA"
            .isMandatory = True
            .Letter = ""
            .Length = 50
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 0
        End With
        TemplateFieldCol.Add(Field)

        Field = New CLS_Template_Fields
        With Field
            .BaseField = 3
            .Coord_X = 5
            .Coord_Y = 45
            .Description = "Grupo Firmante"
            .FieldName = "GrupoFirmante"
            .FieldType = "NUMERO"
            .isMandatory = True
            .Letter = ""
            .Length = 50
            .isMandatory = True
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 5
        End With
        TemplateFieldCol.Add(Field)


        Field = New CLS_Template_Fields
        With Field
            .BaseField = 4
            .Coord_X = 5
            .Coord_Y = 65
            .Description = "Iniciales"
            .FieldName = "Iniciales"
            .FieldType = "CLAVE"
            .isMandatory = False
            .Letter = ""
            .Length = 50
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 10
        End With
        TemplateFieldCol.Add(Field)

        Field = New CLS_Template_Fields
        With Field
            .BaseField = 0
            .Coord_X = 5
            .Coord_Y = 85
            .Description = "Ciclo de firmas"
            .FieldName = "IdCiclo"
            .FieldType = "NUMERO"
            .isMandatory = True
            .Letter = ""
            .Length = 50
            .isMandatory = True
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 15
        End With
        TemplateFieldCol.Add(Field)

        Field = New CLS_Template_Fields
        With Field
            .BaseField = 5
            .Coord_X = 5
            .Coord_Y = 105
            .Description = "No. Documento"
            .FieldName = "IdDocumento"
            .FieldType = "NUMERO"
            .isMandatory = True
            .Letter = ""
            .Length = 50
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 20
        End With
        TemplateFieldCol.Add(Field)

        ' At 1000 characters this is the longest field in the book, and the entity's
        ' FirmaEncriptada value is filled by UpdateRegistroHistorialFirmasWF.
        Field = New CLS_Template_Fields
        With Field
            .BaseField = 0
            .Coord_X = 5
            .Coord_Y = 125
            .Description = "Firma Encriptada"
            .FieldName = "FirmaEncriptada"
            .FieldType = "TEXTO"
            .isMandatory = True
            .Letter = ""
            .Length = 1000
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 25
        End With
        TemplateFieldCol.Add(Field)

        ' Cancelada and FechaCancelacion match the builder methods below, which set the
        ' cancellation date only when cancelar is 1.
        Field = New CLS_Template_Fields
        With Field
            .BaseField = 0
            .Coord_X = 5
            .Coord_Y = 145
            .Description = "Cancelada"
            .FieldName = "Cancelada"
            .FieldType = "SINO"
            .isMandatory = False
            .Letter = ""
            .Length = 10
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 30
        End With
        TemplateFieldCol.Add(Field)


        Field = New CLS_Template_Fields
        With Field
            .BaseField = 0
            .Coord_X = 5
            .Coord_Y = 165
            .Description = "Fecha Cancelacion"
            .FieldName = "FechaCancelacion"
            .FieldType = "FECHA"
            .isMandatory = False
            .Letter = ""
            .Length = 50
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 35
        End With
        TemplateFieldCol.Add(Field)

        Field = New CLS_Template_Fields
        With Field
            .BaseField = 0
            .Coord_X = 5
            .Coord_Y = 185
            .Description = "Grupo Orden"
            .FieldName = "GrupoOrden"
            .FieldType = "NUMERO"
            .isMandatory = False
            .Letter = ""
            .Length = 50
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 40
        End With
        TemplateFieldCol.Add(Field)


        Field = New CLS_Template_Fields
        With Field
            .BaseField = 0
            .Coord_X = 5
            .Coord_Y = 205
            .Description = "DocumentoBookId"
            .FieldName = "DocumentoBookId"
            .FieldType = "NUMERO"
            .isMandatory = False
            .Letter = ""
            .Length = 50
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 45
        End With
        TemplateFieldCol.Add(Field)

        Field = New CLS_Template_Fields
        With Field
            .BaseField = 0
            .Coord_X = 5
            .Coord_Y = 225
            .Description = "OrdenPaso"
            .FieldName = "OrdenPaso"
            .FieldType = "NUMERO"
            .isMandatory = False
            .Letter = ""
            .Length = 50
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 50
        End With
        TemplateFieldCol.Add(Field)

        Field = New CLS_Template_Fields
        With Field
            .BaseField = 0
            .Coord_X = 5
            .Coord_Y = 250
            .Description = "Devuelto"
            .FieldName = "Devuelto"
            .FieldType = "SINO"
            .isMandatory = False
            .Letter = ""
            .Length = 50
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 50
        End With
        TemplateFieldCol.Add(Field)

        Return TemplateFieldCol

    End Function
#End Region

#Region "Methods"


    ''' <summary>
    ''' Builds an unsaved entry in which the given id passes through unchanged, so 0 later makes
    ''' Save insert and a non-zero id makes it update. FechaVisto, GrupoOrden, DocumentoBookId and
    ''' FirmaEncriptada are not assigned here.
    ''' </summary>
    Public Function CreateFirma(ByVal idCiclo As Integer, ByVal idGrupo As Integer, ByVal idDoc As Integer, ByVal iniciales As String, ByVal cancelar As Integer, ByVal id As Integer) As CLS_HistorialDeFirmasInfo

        Dim lFirmaInfo As New CLS_HistorialDeFirmasInfo

        With lFirmaInfo
            .Id = id
            .DocId = idDoc
            .GrupoFirmante = idGrupo
            .Iniciales = iniciales
            .Ciclo = idCiclo
            .Cancelada = cancelar
            ' Only cancelar = 1 stamps FechaCancelacion with the current time. Any other value,
            ' such as 2, is still copied into Cancelada but leaves the date unassigned.
            If cancelar = 1 Then
                .FechaCancelacion = Date.Now
            End If

        End With


        Return lFirmaInfo
    End Function


    ''' <summary>
    ''' This workflow variant of CreateFirma also stamps FechaVisto with the current time and fills
    ''' GrupoOrden and DocumentoBookId. FirmaEncriptada is left unassigned and nothing is saved.
    ''' </summary>
    Public Function CreateRegistroHistorialFirmasWF(ByVal idCiclo As Integer, ByVal idGrupo As Integer, ByVal idDoc As Integer, ByVal iniciales As String, ByVal cancelar As Integer, ByVal id As Integer, ByVal OrdenGrupo As Integer, ByVal DocumentoBookId As Integer, Optional ByVal IsFake As Boolean = False) As CLS_HistorialDeFirmasInfo

        Dim lFirmaInfo As New CLS_HistorialDeFirmasInfo

        With lFirmaInfo
            .Id = id
            .DocId = idDoc
            .FechaVisto = Date.Now
            If IsFake Then
                .FechaVisto = Date.Now
            End If

            .GrupoFirmante = idGrupo
            .Iniciales = iniciales
            .Ciclo = idCiclo
            .Cancelada = cancelar
            If cancelar = 1 Then
                .FechaCancelacion = Date.Now
            End If
            .GrupoOrden = OrdenGrupo
            .DocumentoBookId = DocumentoBookId
        End With


        Return lFirmaInfo
    End Function


    ''' <summary>
    ''' Rebuilds a complete entry for a record. FechaVisto comes from the caller instead of the
    ''' clock, a new encrypted signature is generated, and both cancellation fields are always
    ''' written.
    ''' </summary>
    Public Function UpdateRegistroHistorialFirmasWF(ByVal idCiclo As Integer, ByVal idGrupo As Integer, ByVal idDoc As Integer, ByVal iniciales As String, ByVal cancelar As Integer, ByVal id As Integer, ByVal OrdenGrupo As Integer, ByVal DocumentoBookId As Integer, ByVal FechaVisto As Date) As CLS_HistorialDeFirmasInfo

        Dim lFirmaInfo As New CLS_HistorialDeFirmasInfo

        With lFirmaInfo
            .Id = id
            .DocId = idDoc
            .FechaVisto = FechaVisto
            .GrupoFirmante = idGrupo
            .Iniciales = iniciales
            .Ciclo = idCiclo
            ' This line relies on DocId, Iniciales and Ciclo having been set above it. For DocId
            ' 15, Iniciales "ABC" and Ciclo 3, the plain text is 15|ABC|3| followed by the call
            ' time as MM/dd/yyyy HH:mm:ss, not FechaVisto. The "/" in that format is replaced by
            ' the current culture's date separator.
            .FirmaEncriptada = CLS_Encryption.Encrypt(String.Format("{0}|{1}|{2}|{3}", .DocId, .Iniciales, .Ciclo, Date.Now.ToString("MM/dd/yyyy HH:mm:ss")))
            .Cancelada = cancelar
            ' Any value other than 1, for example 2, ends up as Cancelada 0 with FechaCancelacion
            ' set to Date.MinValue, so this builder clears an earlier cancellation instead of
            ' keeping its date.
            If cancelar = 1 Then
                .FechaCancelacion = Date.Now
            Else
                .Cancelada = 0
                .FechaCancelacion = Date.MinValue
            End If
            .GrupoOrden = OrdenGrupo
            .DocumentoBookId = DocumentoBookId
        End With


        Return lFirmaInfo
    End Function


#End Region

End Class

End Namespace
