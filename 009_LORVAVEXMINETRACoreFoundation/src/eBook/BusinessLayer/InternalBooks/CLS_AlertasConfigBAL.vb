' Business-layer wrapper for alert configuration records. Lookups, saves, deletes and alert
' queries go to one CLS_AlertasConfigDAL instance, and ConnectionString reads and writes that
' instance's connection string. UpdateProcessMonth links an alert to the process period: it reads
' the MesProceso and AnioProceso project variables for a program and section, writes them as text
' into the alert with the given title, and saves it through this same object. The IInternalBook
' members report fixed constants, and GetTemplateFieldStruct lists the alert record's five fields
' for download.
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Sql
Imports LORVAVEX.EVRERA.BusinessLayer
Imports LORVAVEX.EVRERA.DataLayer

Imports LORVAVEX.MINETRA.CoreCustomServer.BusinessLayer

Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Constants
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.Enumerations

Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.InternalBooks


Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_AlertasConfigDAL
Namespace eBook.BusinessLayer.InternalBooks
Public Class CLS_AlertasConfigBAL
    Inherits CLS_InternalBook
    Implements IInternalBook

#Region "Fields"

    'Book Identifier
    Public Const m_BookDescription As String = ""
    ''' <summary>
    ''' Returned by Version, so the version this book reports is this constant text.
    ''' </summary>
    Public Const m_Version As String = "4.0.5.8"
    Public Const m_BookName As String = "eAviso"

    ''' <summary>
    ''' Every data call in this class uses this instance, including the lookup and save inside
    ''' UpdateProcessMonth.
    ''' </summary>
    Private m_AlertasConfigDAL As New CLS_AlertasConfigDAL

#End Region

#Region "Properties"

    'Datastore
    Public Const m_FixedTableName As Boolean = True

    ''' <summary>
    ''' Pass-through to the DAL's ConnectionString; no copy is kept on this object.
    ''' </summary>
    Public Property ConnectionString() As String
        Get
            Return (m_AlertasConfigDAL.ConnectionString)
        End Get
        Set(ByVal Value As String)
            m_AlertasConfigDAL.ConnectionString = Value
        End Set
    End Property

#End Region

#Region "Methods"

#Region "CRUD Operations"

    Public Function GetEntityObject(ByVal Id As Integer) As CLS_AlertasConfigInfo
        Return m_AlertasConfigDAL.GetEntityObject(Id)
    End Function
    ''' <summary>
    ''' Looks up an alert by its title. UpdateProcessMonth uses this to find an existing alert and
    ''' creates a new one when the result is Nothing.
    ''' </summary>
    Public Function GetEntityObject(ByVal Titulo As String) As CLS_AlertasConfigInfo
        Return m_AlertasConfigDAL.GetEntityObject(Titulo)
    End Function
    Public Function GetId(ByVal titulo As String) As Integer
        Return (m_AlertasConfigDAL.GetId(titulo))
    End Function
    ''' <summary>
    ''' Nothing throws. Id 0 inserts and returns the DAL's Insert result; any other Id updates, and
    ''' the return value is then the record's own Id, not a value from the DAL.
    ''' </summary>
    Public Function Save(ByVal AlertasConfigInfo As CLS_AlertasConfigInfo) As Integer
        If Not AlertasConfigInfo Is Nothing Then
            With AlertasConfigInfo
                If .Id = 0 Then
                    Return (m_AlertasConfigDAL.Insert(AlertasConfigInfo))
                Else
                    m_AlertasConfigDAL.Update(AlertasConfigInfo)
                    Return (.Id)
                End If
            End With
        Else
            Throw New Exception("No recibi los parametros completos.")
        End If
    End Function

    Public Function Delete(ByVal AvisoId As Integer) As Integer
        Return (m_AlertasConfigDAL.Delete(AvisoId))
    End Function

    Public Function GetSimpleHelpTable() As DataTable
        Return (m_AlertasConfigDAL.GetSimpleHelpTable())
    End Function

    Public Function GetActiveAlerts() As DataTable
        Return (m_AlertasConfigDAL.GetActiveAlerts())
    End Function

    Public Function VerifyNewAlerts() As List(Of CLS_AlertasConfigInfo)
        Return (m_AlertasConfigDAL.VerifyNewAlerts())
    End Function

    ''' <summary>
    ''' Returns False and writes nothing when either project variable is missing. Otherwise it
    ''' updates or creates the alert titled TituloAlerta and returns True. For example, MesProceso 3
    ''' and AnioProceso N give Valor "&lt;GetMonthName_ESMX(3)&gt; de N".
    ''' </summary>
    Public Function UpdateProcessMonth(ByVal TituloAlerta As String, ByVal ProgramName As String, ByVal SectionName As String) As Boolean
        Dim MonthVariable As String = "MesProceso"
        Dim YearVariable As String = "AnioProceso"
        Dim project_bal As New CLS_ProjectVariableBAL
        Dim PV_Month As CLS_ProjectVariableInfo
        Dim PV_Year As CLS_ProjectVariableInfo
        ' Both variables are read with the ProgramName and SectionName the caller passes in, not a
        ' fixed program key.
        PV_Month = project_bal.GetProjectVariable(ProgramName, SectionName, MonthVariable)
        PV_Year = project_bal.GetProjectVariable(ProgramName, SectionName, YearVariable)
        If Not PV_Month Is Nothing AndAlso Not PV_Year Is Nothing Then
            ' The lookup and save run through this instance, so its ConnectionString is used.
            Dim Alert_bal As CLS_AlertasConfigBAL = Me
            Dim Alerta As CLS_AlertasConfigInfo
            Alerta = Alert_bal.GetEntityObject(TituloAlerta)
            If Not Alerta Is Nothing Then
                ' The month's NumeroValue is converted with CInt for the month-name lookup, while
                ' the year is formatted as stored.
                Alerta.Valor = String.Format("{0} de {1}", CLS_DateTime.GetMonthName_ESMX(CInt(PV_Month.NumeroValue)), PV_Year.NumeroValue)
            Else
                ' If no alert has that title, a new one is built with the title, the same Valor
                ' text and Activo set to True. An existing alert keeps Activo and its other
                ' fields, and only Valor changes.
                Alerta = New CLS_AlertasConfigInfo
                Alerta.Titulo = TituloAlerta
                Alerta.Valor = String.Format("{0} de {1}", CLS_DateTime.GetMonthName_ESMX(CInt(PV_Month.NumeroValue)), PV_Year.NumeroValue)
                Alerta.Activo = True
            End If
            ' Save chooses insert or update from the alert's Id.
            Alert_bal.Save(Alerta)
            Return True
        Else

        End If
        Return False
    End Function


#End Region


#Region "Interface Properties"

    Public ReadOnly Property BookName() As String Implements IInternalBook.BookName
        Get
            Return m_BookName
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
            Return (m_FixedTableName)
        End Get
    End Property

#End Region

#Region "Download Method"

    ''' <summary>
    ''' Lists five editable section E fields. Titulo, Valor and Instrucciones map to BaseFields,
    ''' while Activo and IdProceso are NUMERO fields lettered A and B. Coord_Y steps by 20 from 25,
    ''' and only Titulo is mandatory.
    ''' </summary>
    Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
        Dim columns As New CLS_Template_Field_Collection
        Dim column As New CLS_Template_Fields

        column = New CLS_Template_Fields
        With column
            .BaseField = BaseFields.TITULO
            .Coord_X = 5
            .Coord_Y = 25
            .Description = "Titulo"
            .FieldName = "Titulo"
            .FieldType = "TEXTO"
            .isMandatory = True
            .Letter = ""
            .Length = 50
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 5
        End With
        columns.Add(column)

        column = New CLS_Template_Fields
        With column
            .BaseField = BaseFields.VALOR
            .Coord_X = 5
            .Coord_Y = 45
            .Description = "Valor"
            .FieldName = "Valor"
            .FieldType = "TEXTO"
            .isMandatory = False
            .Letter = ""
            ' Valor allows 500 characters, ten times the length given to every other field here.
            .Length = 500
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 10
        End With
        columns.Add(column)

        column = New CLS_Template_Fields
        With column
            .BaseField = BaseFields.INSTRUCCIONES
            .Coord_X = 5
            .Coord_Y = 65
            .Description = "Instrucciones"
            .FieldName = "Instrucciones"
            .FieldType = "TEXTO"
            .isMandatory = False
            .Letter = ""
            .Length = 50
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 15
        End With
        columns.Add(column)

        column = New CLS_Template_Fields
        With column
            .BaseField = BaseFields.NoBaseField
            .Coord_X = 5
            .Coord_Y = 85
            .Description = "Activo"
            .FieldName = "Activo"
            .FieldType = "NUMERO"
            .isMandatory = False
            .Letter = "A"
            .Length = 50
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 20
        End With
        columns.Add(column)

        column = New CLS_Template_Fields
        With column
            .BaseField = BaseFields.NoBaseField
            .Coord_X = 5
            .Coord_Y = 105
            .Description = "IdProceso"
            .FieldName = "IdProceso"
            .FieldType = "NUMERO"
            .isMandatory = False
            .Letter = "B"
            .Length = 50
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 25
        End With
        columns.Add(column)

        Return columns
    End Function

#End Region

#End Region

End Class
End Namespace
