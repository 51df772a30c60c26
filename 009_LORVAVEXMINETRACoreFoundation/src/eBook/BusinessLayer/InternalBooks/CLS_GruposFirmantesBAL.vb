' Manages signer-group configuration as an internal eBook. Lookups, saves, deletes and per-cycle
' listings go straight to one CLS_GruposFirmantesDAL instance, which the constructor creates.
' GetTemplateFieldStruct describes the group's editable fields to the eBook engine. The connection
' string is kept only on that DAL, so setting ConnectionString here changes the DAL that every
' data method then uses. Save chooses between insert and update from the entity's Id, with 0
' meaning a new record, while the book's name, description, version and fixed-header flag are
' constants reported through IInternalBook.
Imports Microsoft.VisualBasic
Imports System.Data

Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks


Namespace eBook.BusinessLayer.InternalBooks

''' <summary>
''' The data methods add no logic of their own and return whatever the DAL returns, so null or empty
''' results and any exceptions come straight from the data layer.
''' </summary>
Public Class CLS_GruposFirmantesBAL : Inherits CLS_InternalBook
        Implements IInternalBook

    ''' <summary>
    ''' The kind of signature screen a signer group is working in (the TipoFirma the signature
    ''' screens pass): 2 signed documents, 3 pending signatures, 4 signature history.
    ''' </summary>
    Public Enum TipoFirma
        Acumulativa = 1
        Administrador = 2
        Individual = 3
        Genérica = 4
    End Enum

#Region " Variables "
    ''' <summary>
    ''' These three constants are the values the IInternalBook properties return, so changing them
    ''' changes how the book identifies itself to callers.
    ''' </summary>
    Public Const m_BookName As String = "iGruposFirmantes" 'eBook name
    Public Const m_BookDescription As String = "Configuracion de Grupos de firmantes." 'eBook description.
    Public Const m_Version As String = "4.1.0.5" 'eBook version
#End Region

#Region " Public Variables "
    ''' <summary>
    ''' This is the only DAL instance for the object's lifetime, and it also holds the connection
    ''' string exposed by the ConnectionString property.
    ''' </summary>
    Private m_GruposFirmantesDAL As CLS_GruposFirmantesDAL

#End Region

#Region " Constructors "
    ''' <summary>
    ''' Standar constructor.
    ''' </summary>
    Public Sub New()
        ' The DAL is built here, so ConnectionString and every data method can be used right after
        ' construction without meeting a null DAL.
        m_GruposFirmantesDAL = New CLS_GruposFirmantesDAL()
    End Sub

#End Region

#Region " Properties "
#End Region

#Region " Methods "
#Region " Public Methods "

    ''' <summary>
    ''' The overloads are chosen by argument type: a DataRow is mapped to an entity, no argument
    ''' returns a DataTable, an Integer is looked up as an Id and a String as a Code.
    ''' </summary>
    Public Function GetEntityObject(ByVal Row As System.Data.DataRow) As CLS_GruposFirmantesInfo
        Return m_GruposFirmantesDAL.GetEntityObject(Row)
    End Function

    Public Function GetEntityObject() As DataTable
        Return m_GruposFirmantesDAL.GetEntityObject()
    End Function
    Public Function GetEntityObject(ByVal Id As Integer) As CLS_GruposFirmantesInfo
        Return m_GruposFirmantesDAL.GetEntityObject(Id)
    End Function
    Public Function GetEntityObject(ByVal Code As String) As CLS_GruposFirmantesInfo
        Return m_GruposFirmantesDAL.GetEntityObject(Code)
    End Function

    ''' <summary>
    ''' An Id of 0 marks a new record, so Insert runs and its return value is passed back. Any other
    ''' Id, for example 7, runs Update and returns 7 unchanged. A Nothing argument fails the first
    ''' test and so reaches the update branch, not the insert branch.
    ''' </summary>
    Public Function Save(ByVal GruposFirmantesInfo As CLS_GruposFirmantesInfo) As Integer
        If Not GruposFirmantesInfo Is Nothing AndAlso _
           GruposFirmantesInfo.Id = 0 Then
            Return m_GruposFirmantesDAL.Insert(GruposFirmantesInfo)
        Else
            m_GruposFirmantesDAL.Update(GruposFirmantesInfo)
            Return GruposFirmantesInfo.Id
        End If
    End Function

    ''' <summary>
    ''' Returns the DAL's Integer result unchanged.
    ''' </summary>
    Public Function Delete(ByVal Id As Integer) As Integer
        Return m_GruposFirmantesDAL.Delete(Id)
    End Function

    ''' <summary>
    ''' Lists the groups of one cycle, and the second overload passes Iniciales to the DAL as an
    ''' extra argument alongside the same cycle id.
    ''' </summary>
    Public Function GetEntityObjects(ByVal CicloId As Integer) As DataTable
        Return m_GruposFirmantesDAL.GetEntityOjects(CicloId)
    End Function

    Public Function GetEntityObjects(ByVal CicloId As Integer, ByVal Iniciales As String) As DataTable
        Return m_GruposFirmantesDAL.GetEntityObjects(CicloId, Iniciales)
    End Function
#End Region
#End Region

#Region " IInternalBook Implementation "
    ''' <summary>
    ''' This constant backs FixedHeaderTable, so the book always reports True.
    ''' </summary>
    Public Const m_FixedTableName As Boolean = True

    ''' <summary>
    ''' This property is not part of IInternalBook and keeps no value of its own: it reads and
    ''' writes the DAL's ConnectionString, so the value set here is the one the data calls see.
    ''' </summary>
    Public Property ConnectionString As String
        Get
            Return m_GruposFirmantesDAL.ConnectionString
        End Get
        Set(value As String)
            m_GruposFirmantesDAL.ConnectionString = value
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
    ''' Each call builds a new collection from new CLS_Template_Fields objects, so a caller can
    ''' change one result without affecting what the next call returns.
    ''' </summary>
    Public Function GetTemplateFieldStruct() As CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
        Dim TemplateFieldCol As New CoreFoundation.eBOOK.BusinessLayer.CLS_Template_Field_Collection
        Dim Field As CLS_Template_Fields



        ' Every field in this book uses Coord_X 5 and SectionType "E", and TabIndex mostly rises
        ' in steps of 5 from 0.
        Field = New CLS_Template_Fields
        With Field
            .BaseField = 1
            .Coord_X = 5
            .Coord_Y = 5
            .Description = "Clave"
            .FieldName = "Clave"
            .FieldType = "CLAVE"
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
            .BaseField = 2
            .Coord_X = 5
            .Coord_Y = 25
            .Description = "Nombre"
            .FieldName = "Nombre"
            .FieldType = "TEXTO"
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
            .BaseField = 3
            .Coord_X = 5
            .Coord_Y = 45
            .Description = "Descripcion"
            .FieldName = "Descripcion"
            .FieldType = "TEXTO"
            ' Descripcion is the only field here with MultiLine set to True, and it allows 500
            ' characters at a width of 400.
            .MultiLine = True
            .isMandatory = False
            .Letter = ""
            .Length = 500
            .Read_Only = False
            .SectionType = "E"
            .Width = 400
            .TabIndex = 10
        End With
        TemplateFieldCol.Add(Field)

        Field = New CLS_Template_Fields
        With Field
            .BaseField = 4
            .Coord_X = 5
            .Coord_Y = 105
            .Description = "Jerarquia"
            .FieldName = "OrdenJerarquico"
            .FieldType = "NUMERO"
            .isMandatory = True
            ' OrdenJerarquico and CicloId are the only fields given a Letter, A and B
            ' respectively; every other field leaves Letter empty.
            .Letter = "A"
            .Length = 50
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 15
        End With
        TemplateFieldCol.Add(Field)

        Field = New CLS_Template_Fields
        With Field
            .BaseField = 5
            .Coord_X = 5
            .Coord_Y = 65
            .Description = "CicloId"
            .FieldName = "CicloId"
            .FieldType = "NUMERO"
            .isMandatory = True
            .Letter = "B"
            .Length = 50
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 20
        End With
        TemplateFieldCol.Add(Field)

        Field = New CLS_Template_Fields
        With Field
            .BaseField = 4
            .Coord_X = 5
            .Coord_Y = 85
            .Description = "PasoFlujoTrabajo"
            .FieldName = "PasoFlujoTrabajo"
            .FieldType = "NUMERO"
            .isMandatory = True
            .Letter = ""
            .Length = 50
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 25
        End With
        TemplateFieldCol.Add(Field)

        Field = New CLS_Template_Fields
        With Field
            .BaseField = 6
            .Coord_X = 5
            .Coord_Y = 105
            .Description = "FiltroId"
            .FieldName = "FiltroId"
            .FieldType = "NUMERO"
            .isMandatory = True
            .Letter = ""
            .Length = 50
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 30
        End With
        TemplateFieldCol.Add(Field)

        ' From here to the end, every field has BaseField 0 and none of them is mandatory.
        Field = New CLS_Template_Fields
        With Field
            .BaseField = 0
            .Coord_X = 5
            .Coord_Y = 130
            .Description = "DirDigitalizador"
            .FieldName = "DirDigitalizador"
            .FieldType = "TEXTO"
            .MultiLine = False
            .isMandatory = False
            .Letter = ""
            .Length = 500
            .Read_Only = False
            .SectionType = "E"
            .Width = 400
            .TabIndex = 35
        End With
        TemplateFieldCol.Add(Field)

        ' This field and the five after it all use FieldType SINO, and they keep the Length 500
        ' and Width 400 used by the text field above.
        Field = New CLS_Template_Fields
        With Field
            .BaseField = 0
            .Coord_X = 5
            .Coord_Y = 150
            .Description = "Activar Firma Documento"
            .FieldName = "ActivarFirma"
            .FieldType = "SINO"
            .MultiLine = False
            .isMandatory = False
            .Letter = ""
            .Length = 500
            .Read_Only = False
            .SectionType = "E"
            .Width = 400
            .TabIndex = 40
        End With
        TemplateFieldCol.Add(Field)

        Field = New CLS_Template_Fields
        With Field
            .BaseField = 0
            .Coord_X = 5
            .Coord_Y = 170
            .Description = "Activar Descartar Documento"
            .FieldName = "ActivarDescartar"
            .FieldType = "SINO"
            .MultiLine = False
            .isMandatory = False
            .Letter = ""
            .Length = 500
            .Read_Only = False
            .SectionType = "E"
            .Width = 400
            .TabIndex = 45
        End With
        TemplateFieldCol.Add(Field)

        Field = New CLS_Template_Fields
        With Field
            .BaseField = 0
            .Coord_X = 5
            .Coord_Y = 190
            .Description = "Activar Anticipar Firma"
            .FieldName = "ActivarAnticipar"
            .FieldType = "SINO"
            .MultiLine = False
            .isMandatory = False
            .Letter = ""
            .Length = 500
            .Read_Only = False
            .SectionType = "E"
            .Width = 400
            .TabIndex = 50
        End With
        TemplateFieldCol.Add(Field)

        Field = New CLS_Template_Fields
        With Field
            .BaseField = 0
            .Coord_X = 5
            .Coord_Y = 210
            .Description = "Activar Sustituir Documento"
            .FieldName = "ActivarSustitucion"
            .FieldType = "SINO"
            .MultiLine = False
            .isMandatory = False
            .Letter = ""
            .Length = 500
            .Read_Only = False
            .SectionType = "E"
            .Width = 400
            .TabIndex = 55
        End With
        TemplateFieldCol.Add(Field)

        Field = New CLS_Template_Fields
        With Field
            .BaseField = 0
            .Coord_X = 5
            .Coord_Y = 220
            .Description = "Activar Cancelar Documento"
            .FieldName = "ActivarCancelar"
            .FieldType = "SINO"
            .MultiLine = False
            .isMandatory = False
            .Letter = ""
            .Length = 500
            .Read_Only = False
            .SectionType = "E"
            .Width = 400
            .TabIndex = 60
        End With
        TemplateFieldCol.Add(Field)

        Field = New CLS_Template_Fields
        With Field
            .BaseField = 0
            .Coord_X = 5
            .Coord_Y = 230
            .Description = "Permite eliminar digitalización"
            .FieldName = "DigiFileDelete"
            .FieldType = "SINO"
            .MultiLine = False
            .isMandatory = False
            .Letter = ""
            .Length = 500
            .Read_Only = False
            .SectionType = "E"
            .Width = 400
            .TabIndex = 60
        End With
        TemplateFieldCol.Add(Field)


        ' The collection is returned as built, so the order of the Add calls above is the order
        ' callers receive.
        Return TemplateFieldCol

    End Function
#End Region

End Class

End Namespace
