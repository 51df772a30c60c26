' Business layer for document signature records. It sends reads, saves and deletes through one
' CLS_FirmaDelDocumentoDAL, which the constructor creates and whose connection string the
' ConnectionString property passes straight through. CreateFirma and CreateFirmaWF build an
' unsaved signature entity with the current time and an encrypted summary string; a caller then
' hands it to Save. Save first looks for an earlier signature with the same cycle, document and
' group order and reuses it before choosing between insert and update. CreateDefaultTrigger_A
' registers one of two SQL trigger definitions through CLS_TriggersSQL_BAL, and the IInternalBook
' members report constant book metadata and a fixed twelve-field template.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks
Imports LORVAVEX.EVRERA.BusinessLayer

Namespace eBook.BusinessLayer.InternalBooks
Public Class CLS_FirmaDelDocumentoBAL
    Inherits CLS_InternalBook
    Implements IInternalBook
    '*****************************************************************************************
    '*************** INFORMACION DEL MODULO **************************************************
    '*****************************************************************************************
    Public Const m_BookName As String = "iFirmaDelDocumento"
    Public Const m_BookDescription As String = "Firmas del documento."
    Public Const m_Version As String = "4.4.6.3"
    '*****************************************************************************************

    Private m_FirmaDelDocumentoDAL As CLS_FirmaDelDocumentoDAL

    ''' <summary>
    ''' FixedHeaderTable returns this flag.
    ''' </summary>
    Public Const m_FixedTableName As Boolean = True
    ''' <summary>
    ''' The property stores nothing itself: both the getter and the setter go straight to the DAL
    ''' created in the constructor.
    ''' </summary>
    Public Property ConnectionString As String
        Get
            Return m_FirmaDelDocumentoDAL.ConnectionString
        End Get
        Set(value As String)
            m_FirmaDelDocumentoDAL.ConnectionString = value
        End Set
    End Property
    Public Sub New()
        ' Every other member dereferences this DAL, so it is created here before any of them can
        ' run.
        m_FirmaDelDocumentoDAL = New CLS_FirmaDelDocumentoDAL()
    End Sub
    ''' <summary>
    ''' Forwards the given DataRow to the DAL's row overload. The overloads that follow forward in
    ''' the same way, with no argument (returning a DataTable), by Id and by Code.
    ''' </summary>
    Public Function GetEntityObject(Row As DataRow) As CLS_FirmaDelDocumentoInfo
        Return m_FirmaDelDocumentoDAL.GetEntityObject(Row)
    End Function

    Public Function GetEntityObject() As DataTable
        Return m_FirmaDelDocumentoDAL.GetEntityObject()
    End Function

    Public Function GetEntityObject(Id As Integer) As CLS_FirmaDelDocumentoInfo
        Return m_FirmaDelDocumentoDAL.GetEntityObject(Id)
    End Function

    Public Function GetEntityObject(Code As String) As CLS_FirmaDelDocumentoInfo
        Return m_FirmaDelDocumentoDAL.GetEntityObject(Code)
    End Function

    ''' <summary>
    ''' The lookup before the insert-or-update choice stops a second record being written for the
    ''' same cycle, document and group order. For example, an incoming object with Id 0, Ciclo 3,
    ''' DocId 40 and GrupoOrden 2, where a stored match has Id 17, leaves with Id 17 and is updated,
    ''' and Save returns 17. With no match it is inserted.
    ''' </summary>
    Public Function Save(FirmaDelDocumentoInfo As CLS_FirmaDelDocumentoInfo) As Integer
        Dim firmaPrevia As CLS_FirmaDelDocumentoInfo = m_FirmaDelDocumentoDAL.getEntityObjectByCicloDocumentoCancelar(FirmaDelDocumentoInfo.Ciclo,
                                                                                                                      FirmaDelDocumentoInfo.DocId, FirmaDelDocumentoInfo.GrupoOrden)
        ' On a match the stored Id, encrypted signature and signing date replace the caller's, so
        ' a freshly built FirmaEncriptada is dropped. Cancelada, Iniciales and the other fields
        ' still come from the caller. This has to run before the Id test below so that a match
        ' turns an insert into an update.
        If firmaPrevia Is Nothing = False Then
            With FirmaDelDocumentoInfo
                .Id = firmaPrevia.Id
                .FirmaEncriptada = firmaPrevia.FirmaEncriptada
                .FechaFirmado = firmaPrevia.FechaFirmado
            End With
        End If
        ' An Id of 0 marks a new record, and the return value is whatever the DAL's Insert gives
        ' back.
        If FirmaDelDocumentoInfo Is Nothing = False AndAlso FirmaDelDocumentoInfo.Id = 0 Then 'Insertar
            Return m_FirmaDelDocumentoDAL.Insert(FirmaDelDocumentoInfo)
        Else 'Actualizar
            m_FirmaDelDocumentoDAL.Update(FirmaDelDocumentoInfo)
            ' Update's own result is not used; the caller gets the Id the object already carries.
            Return FirmaDelDocumentoInfo.Id
        End If
    End Function

    Public Function Delete(Id As Integer) As Integer
        ' The DAL's integer result is passed through unchanged.
        Return m_FirmaDelDocumentoDAL.Delete(Id)
    End Function

    Public Function GetEntityObjectByGroup(code As Integer) As DataTable
        Return m_FirmaDelDocumentoDAL.GetEntityObjectByGrupo(code)
    End Function

    Public Function GetEntityObjectByCicloDocumento(CicloId As Integer, DocId As Integer) As DataTable
        Return m_FirmaDelDocumentoDAL.getEntityObjectByCicloDocumentoDataTable(CicloId, DocId)
    End Function

    Public Function GetEntityObjectByCicloGrupo(CicloId As Integer, GrupoId As Integer) As DataTable
        Return m_FirmaDelDocumentoDAL.getEntityObjectsbyCicloGrupo(CicloId, GrupoId)
    End Function

    Public Function GetEntityObjectByIdDoc(CicloId As Integer, IdDoc As Integer, Cancelado As Integer) As DataTable
        Return m_FirmaDelDocumentoDAL.getEntityObjectByIdDoc(CicloId, IdDoc, Cancelado)
    End Function

    ''' <summary>
    ''' Funcion que crea el trigger
    ''' </summary>
    ''' <param name="trigger">0 si el trigger es insert y 1 si el schema es update</param>
    Public Function CreateDefaultTrigger_A(trigger As Integer) As Integer
        Try
            ' If the trigger is already configured, execution falls past the Try without a Return,
            ' so the function yields the Integer default 0. An exception returns -1. A result
            ' of 0 therefore means nothing was registered.
            If m_FirmaDelDocumentoDAL.ExistsDefaultTrigger_Config(trigger) = False Then
                ' existsTrigger decides two things: where the script text comes from, and whether
                ' the trigger is then written to the database.
                Dim triggerSQLBAL As New CLS_TriggersSQL_BAL
                Dim newTrigger As New CLS_TriggersSQL_Info
                Dim existsTrigger As Boolean = m_FirmaDelDocumentoDAL.ExistsBookTrigger(trigger)

                With newTrigger
                    ' A trigger argument of 0 selects the "_AI" name and the insert description;
                    ' any other value selects "_AU".
                    .Name = If(trigger = 0, "iFirmaDelDocumento_AI", "iFirmaDelDocumento_AU")
                    .Description = If(trigger = 0, "Trigger para anticipar firmas.", "Trigger para devolver firmas.")
                    ' The Code is built from the Name just set inside the With block. For trigger
                    ' = 1 it becomes "Trigger_iFirmaDelDocumento_AU".
                    .Code = String.Format("Trigger_{0}", .Name)
                    ' If the trigger already exists, its current script is read back through the
                    ' DAL. Otherwise the embedded v02 resource script for the chosen kind is used.
                    .TriggerScript = If(existsTrigger = True, m_FirmaDelDocumentoDAL.getTriggerData(If(trigger = 0, "iFirmaDelDocumento_AI", "iFirmaDelDocumento_AU")), If(trigger = 0, My.Resources.iFirmaDelDocumento_AI_v02, My.Resources.iFirmaDelDocumento_AU_v02))
                    .BookNameTrigger = m_BookName
                    ' For trigger 0 the insert flag is 1 and the update flag is 0; for trigger 1
                    ' the reverse.
                    .IsTriggerInserted = If(trigger = 0, 1, 0)
                    .IsTriggerUpdated = If(trigger = 1, 1, 0)
                    .IsTriggerDeleted = 0
                End With

                ' Only a positive id from Save leads to the follow-up steps. A zero or negative id
                ' is still returned as it is.
                Dim triggerID As Integer = triggerSQLBAL.Save(newTrigger)
                If triggerID > 0 Then
                    ' The record is reloaded by its new id, so UpdateSQLBDD_Trigger receives the
                    ' stored version rather than the local object.
                    newTrigger = triggerSQLBAL.GetEntityObjects(triggerID)
                    If existsTrigger = False Then
                        ' The trigger is pushed to the database only when it was not found there
                        ' already; an existing trigger is registered but left untouched.
                        triggerSQLBAL.UpdateSQLBDD_Trigger(newTrigger)
                    End If
                End If
                Return triggerID
            End If
        Catch ex As Exception
            ' Any exception is reported as -1. That includes one from the two DAL existence checks
            ' at the start.
            Return -1
        End Try
    End Function

#Region "IInternalBook"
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

    ''' <summary>
    ''' Always True, taken from the m_FixedTableName constant.
    ''' </summary>
    Public ReadOnly Property FixedHeaderTable As Boolean Implements IInternalBook.FixedHeaderTable
        Get
            Return m_FixedTableName
        End Get
    End Property

    ''' <summary>
    ''' Builds twelve fields, all in section "E" at Coord_X 5. Coord_Y steps by 20 from 5 to 225,
    ''' and TabIndex steps by 5 from 0 to 55. Five fields are mandatory: FechaFirmado,
    ''' GrupoFirmante, IdCiclo, IdDocumento and FirmaEncriptada. Only four map to a base field other
    ''' than Ninguno.
    ''' </summary>
    Public Function GetTemplateFieldStruct() As eBOOK.BusinessLayer.CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
        Dim fieldCollection As New eBOOK.BusinessLayer.CLS_Template_Field_Collection
        ' The variable is reused, but each field gets a fresh object from New, so fields already
        ' added are not changed later.
        Dim newField As CLS_Template_Fields

        newField = New CLS_Template_Fields() With
        {
            .BaseField = CLS_Template_Fields.eBaseField.FechaFirmado,
            .Coord_X = 5,
            .Coord_Y = 5,
            .Description = "Fecha Firmado",
            .FieldName = "FechaFirmado",
            .FieldType = "FECHA",
            .isMandatory = True,
            .Letter = "",
            .Length = 50,
            .Read_Only = False,
            .SectionType = "E",
            .TabIndex = 0
           }
        fieldCollection.Add(newField)

        newField = New CLS_Template_Fields() With
        {
            .BaseField = CLS_Template_Fields.eBaseField.GrupoFirmante,
            .Coord_X = 5,
            .Coord_Y = 25,
            .Description = "Grupo Firmante",
            .FieldName = "GrupoFirmante",
            .FieldType = "NUMERO",
            .isMandatory = True,
            .Letter = "",
            .Length = 50,
            .Read_Only = False,
            .SectionType = "E",
            .TabIndex = 5
           }
        fieldCollection.Add(newField)

        newField = New CLS_Template_Fields() With
        {
            .BaseField = CLS_Template_Fields.eBaseField.Iniciales,
            .Coord_X = 5,
            .Coord_Y = 45,
            .Description = "Iniciales",
            .FieldName = "Iniciales",
            .FieldType = "CLAVE",
            .isMandatory = False,
            .Letter = "",
            .Length = 50,
            .Read_Only = False,
            .SectionType = "E",
            .TabIndex = 10
           }
        fieldCollection.Add(newField)

        newField = New CLS_Template_Fields() With
        {
            .BaseField = CLS_Template_Fields.eBaseField.Ninguno,
            .Coord_X = 5,
            .Coord_Y = 65,
            .Description = "Ciclo de firmas",
            .FieldName = "IdCiclo",
            .FieldType = "NUMERO",
            .isMandatory = True,
            .Letter = "",
            .Length = 50,
            .Read_Only = False,
            .SectionType = "E",
            .TabIndex = 15
           }
        fieldCollection.Add(newField)

        newField = New CLS_Template_Fields() With
        {
            .BaseField = CLS_Template_Fields.eBaseField.DocID,
            .Coord_X = 5,
            .Coord_Y = 85,
            .Description = "No. Documento",
            .FieldName = "IdDocumento",
            .FieldType = "NUMERO",
            .isMandatory = True,
            .Letter = "",
            .Length = 50,
            .Read_Only = False,
            .SectionType = "E",
            .TabIndex = 20
           }
        fieldCollection.Add(newField)
        ' FirmaEncriptada is given Length 1000, against 50 for most of the other fields.
        newField = New CLS_Template_Fields() With
        {
            .BaseField = CLS_Template_Fields.eBaseField.Ninguno,
            .Coord_X = 5,
            .Coord_Y = 105,
            .Description = "Firma Encriptada",
            .FieldName = "FirmaEncriptada",
            .FieldType = "TEXTO",
            .isMandatory = True,
            .Letter = "",
            .Length = 1000,
            .Read_Only = False,
            .SectionType = "E",
            .TabIndex = 25
           }
        fieldCollection.Add(newField)

        ' The SINO fields, Cancelada and Devuelto, use Length 10.
        newField = New CLS_Template_Fields() With
        {
            .BaseField = CLS_Template_Fields.eBaseField.Ninguno,
            .Coord_X = 5,
            .Coord_Y = 125,
            .Description = "Cancelada",
            .FieldName = "Cancelada",
            .FieldType = "SINO",
            .isMandatory = False,
            .Letter = "",
            .Length = 10,
            .Read_Only = False,
            .SectionType = "E",
            .TabIndex = 30
           }
        fieldCollection.Add(newField)

        newField = New CLS_Template_Fields() With
        {
            .BaseField = CLS_Template_Fields.eBaseField.Ninguno,
            .Coord_X = 5,
            .Coord_Y = 145,
            .Description = "Fecha Cancelacion",
            .FieldName = "FechaCancelacion",
            .FieldType = "FECHA",
            .isMandatory = False,
            .Letter = "",
            .Length = 50,
            .Read_Only = False,
            .SectionType = "E",
            .TabIndex = 35
           }
        fieldCollection.Add(newField)

        newField = New CLS_Template_Fields() With
        {
            .BaseField = CLS_Template_Fields.eBaseField.Ninguno,
            .Coord_X = 5,
            .Coord_Y = 165,
            .Description = "Grupo Orden",
            .FieldName = "GrupoOrden",
            .FieldType = "NUMERO",
            .isMandatory = False,
            .Letter = "",
            .Length = 50,
            .Read_Only = False,
            .SectionType = "E",
            .TabIndex = 40
           }
        fieldCollection.Add(newField)

        newField = New CLS_Template_Fields() With
        {
            .BaseField = CLS_Template_Fields.eBaseField.Ninguno,
            .Coord_X = 5,
            .Coord_Y = 185,
            .Description = "DocumentoBookId",
            .FieldName = "DocumentoBookId",
            .FieldType = "NUMERO",
            .isMandatory = False,
            .Letter = "",
            .Length = 50,
            .Read_Only = False,
            .SectionType = "E",
            .TabIndex = 45
           }
        fieldCollection.Add(newField)

        newField = New CLS_Template_Fields() With
        {
            .BaseField = CLS_Template_Fields.eBaseField.Ninguno,
            .Coord_X = 5,
            .Coord_Y = 205,
            .Description = "Devuelto",
            .FieldName = "Devuelto",
            .FieldType = "SINO",
            .isMandatory = False,
            .Letter = "",
            .Length = 10,
            .Read_Only = False,
            .SectionType = "E",
            .TabIndex = 50
           }
        fieldCollection.Add(newField)

        newField = New CLS_Template_Fields() With
        {
            .BaseField = CLS_Template_Fields.eBaseField.Ninguno,
            .Coord_X = 5,
            .Coord_Y = 225,
            .Description = "Fecha Devolucion",
            .FieldName = "FechaDevolucion",
            .FieldType = "FECHA",
            .isMandatory = False,
            .Letter = "",
            .Length = 50,
            .Read_Only = False,
            .SectionType = "E",
            .TabIndex = 55
           }
        fieldCollection.Add(newField)

        Return fieldCollection
    End Function

#End Region

    ''' <summary>
    ''' Only builds the entity in memory; nothing is saved here. The plaintext for encryption is
    ''' "DocId|Iniciales|Ciclo|time", where time is FechaFirmado in MM/dd/yyyy HH:mm:ss. For DocId
    ''' 40, Iniciales "ABC" and Ciclo 3 it begins "40|ABC|3|". The "/" in a custom .NET format is
    ''' the current culture's date separator.
    ''' </summary>
    Public Function CreateFirma(idCiclo As Integer, idGrupo As Integer, idDoc As Integer, iniciales As String, cancelar As Integer, id As Integer) As CLS_FirmaDelDocumentoInfo
        Dim fdd As New CLS_FirmaDelDocumentoInfo() With
        {
        .Id = id,
        .DocId = idDoc,
        .FechaFirmado = DateTime.Now,
        .GrupoFirmante = idGrupo,
        .Iniciales = iniciales,
        .Ciclo = idCiclo
        }
        ' FechaFirmado is set before encryption, so the encrypted text carries the same instant
        ' that is stored in the field.
        fdd.FirmaEncriptada = CLS_Encryption.Encrypt(String.Format("{0}|{1}|{2}|{3}", fdd.DocId, fdd.Iniciales, fdd.Ciclo, fdd.FechaFirmado.ToString("MM/dd/yyyy HH:mm:ss")))

        fdd.Cancelada = cancelar
        ' Cancelada takes the argument as given, but FechaCancelacion is set only when cancelar is
        ' exactly 1; any other value leaves it as the entity initialised it.
        If cancelar = 1 Then
            fdd.FechaCancelacion = DateTime.Now
        End If
        Return fdd
    End Function

    ''' <summary>
    ''' Same as CreateFirma, but it also sets GrupoOrden and DocumentoBookId. GrupoOrden is part of
    ''' Save's lookup key, so objects from CreateFirma are matched on whatever GrupoOrden the entity
    ''' starts with.
    ''' </summary>
    Public Function CreateFirmaWF(idCiclo As Integer, idGrupo As Integer, idDoc As Integer, iniciales As String, cancelar As Integer, id As Integer, OrdenGrupo As Integer, DocumentoBookId As Integer) As CLS_FirmaDelDocumentoInfo
        Dim fdd As New CLS_FirmaDelDocumentoInfo() With
        {
        .Id = id,
        .DocId = idDoc,
        .FechaFirmado = DateTime.Now,
        .GrupoFirmante = idGrupo,
        .Iniciales = iniciales,
        .Ciclo = idCiclo
        }
        fdd.FirmaEncriptada = CLS_Encryption.Encrypt(String.Format("{0}|{1}|{2}|{3}", fdd.DocId, fdd.Iniciales, fdd.Ciclo, fdd.FechaFirmado.ToString("MM/dd/yyyy HH:mm:ss")))

        fdd.Cancelada = cancelar
        If cancelar = 1 Then
            fdd.FechaCancelacion = DateTime.Now
        End If
        fdd.GrupoOrden = OrdenGrupo
        fdd.DocumentoBookId = DocumentoBookId 'Agregado en la versión: 4.4.5.6 para el control de contratos homologados.
        Return fdd
    End Function

End Class
End Namespace
