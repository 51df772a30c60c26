' Business-layer wrapper for accounting-system records. Its CRUD and lookup calls pass straight
' through to one CLS_AccountingSystemDAL instance, and ConnectionString reads and writes that
' instance's connection string. ModificaMes and ModificaAnio change the process month and year,
' which are kept as project variables keyed by ProgramName and the accounting-system code; each
' call creates its own CLS_ProjectVariableBAL to do this. The IInternalBook members report fixed
' constants, and GetTemplateFieldStruct lists the record's fields as an ordered layout for
' download.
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

Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks.CLS_AccountingSystemDAL
Namespace eBook.BusinessLayer.InternalBooks
Public Class CLS_AccountingSystemBAL
    Inherits CLS_InternalBook
    Implements IInternalBook

#Region "Fields"

    'Book Identifier
    Public Const m_BookDescription As String = ""
    ''' <summary>
    ''' Returned by Version, so the version this book reports is this constant text.
    ''' </summary>
    Public Const m_Version As String = "4.4.6.5"
    ''' <summary>
    ''' Returned by BookName, which identifies this book through IInternalBook.
    ''' </summary>
    Public Const m_BookName As String = "eAccountingSystem"

    ''' <summary>
    ''' Holds the CLS_AccountingSystemDAL instance that every data call in this class goes through,
    ''' so they all share its ConnectionString.
    ''' </summary>
    Private m_AlertasConfigDAL As New CLS_AccountingSystemDAL

    ''' <summary>
    ''' Program key passed as the first argument to every GetProjectVariable call in ModificaMes and
    ''' ModificaAnio. Because it is a public field, changing it changes which project variables
    ''' those methods read and write.
    ''' </summary>
    Public ProgramName As String = "MINETRA"

#End Region

#Region "Properties"

    'Datastore
    Public Const m_FixedTableName As Boolean = True

    ''' <summary>
    ''' Pass-through to the DAL's ConnectionString. Nothing is stored on this object, so the getter
    ''' always returns the DAL's current value.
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

    ''' <summary>
    ''' Looks up a record by numeric Id. The two overloads below look up by Clave or return every
    ''' record, and all three hand the DAL's result back unchanged.
    ''' </summary>
    Public Function GetEntityObjects(ByVal Id As Integer) As CLS_AccountingSystemInfo
        Return m_AlertasConfigDAL.GetEntityObjects(Id)
    End Function
    Public Function GetEntityObjects(ByVal Clave As String) As CLS_AccountingSystemInfo
        Return m_AlertasConfigDAL.GetEntityObjects(Clave)
    End Function
    Public Function GetEntityObjects() As List(Of CLS_AccountingSystemInfo)
        Return (m_AlertasConfigDAL.GetEntityObjects())
    End Function

    ''' <summary>
    ''' Chooses insert or update from Id: 0 marks a record not yet stored, and any other value marks
    ''' an existing one. For Id 0 the DAL's Insert result is returned; otherwise the DAL's Update
    ''' result is returned.
    ''' </summary>
    Public Function Save(ByVal AccountingSystemInfo As CLS_AccountingSystemInfo) As Integer
        Try
            If AccountingSystemInfo.Id = 0 Then
                Return (m_AlertasConfigDAL.Insert(AccountingSystemInfo))
            Else
                m_AlertasConfigDAL.Update(AccountingSystemInfo)
                Return (m_AlertasConfigDAL.Update(AccountingSystemInfo))
            End If
        Catch ex As Exception
            ' Any failure is rethrown as a plain Exception that carries only the original message,
            ' so callers see neither the original exception type nor an inner exception.
            Throw New Exception(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Deletes by Id and returns whatever count or status the DAL reports.
    ''' </summary>
    Public Function Delete(ByVal Id As Integer) As Integer
        Return (m_AlertasConfigDAL.Delete(Id))
    End Function

    Public Function GetSimpleHelpTable() As DataTable
        Return (m_AlertasConfigDAL.GetSimpleHelpTable())
    End Function

    Public Function VerifyCodeField(ByVal Code As String) As Boolean
        Return (m_AlertasConfigDAL.VerifyCodeField(Code))
    End Function

    ''' <summary>
    ''' Sets the MesProceso project variable to MesNuevo and, when MesNuevo is 13, rolls over into
    ''' the next year. Each GetProjectVariable/Save pair reads and writes one variable, keyed by
    ''' ProgramName, AccountingSystemCode and the variable name.
    ''' </summary>
    Public Sub ModificaMes(ByVal AccountingSystemCode As String, ByVal AnioProceso As Integer, ByVal MesNuevo As Integer)
        Dim project_bal As New CLS_ProjectVariableBAL
        Dim PV As CLS_ProjectVariableInfo

        ' PV is used without a Nothing check, so the MesProceso variable must already exist for
        ' this program and code.
        PV = project_bal.GetProjectVariable(Me.ProgramName, AccountingSystemCode, "MesProceso")
        PV.NumeroValue = MesNuevo
        project_bal.Save(PV)

        ' 13 stands for one past the last month. For example, MesNuevo 13 with AnioProceso N first
        ' stores 13, then stores MesProceso 1 and AnioProceso N + 1. Any other value, 14 or 0
        ' included, is stored as given with no year change.
        If MesNuevo = 13 Then
            ' Fetches the variable again after the first save instead of reusing PV, so the 1 is
            ' written to the record the lookup returns now.
            PV = project_bal.GetProjectVariable(Me.ProgramName, AccountingSystemCode, "MesProceso")
            PV.NumeroValue = 1
            project_bal.Save(PV)
            PV = project_bal.GetProjectVariable(Me.ProgramName, AccountingSystemCode, "AnioProceso")
            ' The new year comes from the AnioProceso argument, not from the year currently
            ' stored.
            PV.NumeroValue = AnioProceso + 1
            project_bal.Save(PV)
        End If
    End Sub

    ''' <summary>
    ''' Overwrites AnioProceso with AnioNuevo and leaves MesProceso as it is.
    ''' </summary>
    Public Sub ModificaAnio(ByVal AccountingSystemCode As String, ByVal AnioNuevo As Integer)
        Dim project_bal As New CLS_ProjectVariableBAL
        Dim PV As CLS_ProjectVariableInfo

        PV = project_bal.GetProjectVariable(Me.ProgramName, AccountingSystemCode, "AnioProceso")
        PV.NumeroValue = AnioNuevo
        project_bal.Save(PV)
    End Sub
#End Region


#Region "Interface Properties"

    ''' <summary>
    ''' The interface properties below return the constants declared under Fields.
    ''' </summary>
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
    ''' Builds this book's field layout for download, adding one descriptor per field in display
    ''' order. There are 26 fields: Coord_X stays at 5 while Coord_Y grows by 20 from 25, so the
    ''' last field sits at 25 + 25×20 = 525. Every field is editable and in section E, and only
    ''' Clave is mandatory.
    ''' </summary>
    Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
        Dim columns As New CLS_Template_Field_Collection
        Dim column As New CLS_Template_Fields

        ' Each block assigns column a new CLS_Template_Fields before filling it, so every Add
        ' receives a distinct object rather than one instance changed over and over.
        column = New CLS_Template_Fields
        With column
            ' The first three fields map to BaseFields members and have an empty Letter.
            .BaseField = BaseFields.CLAVE
            .Coord_X = 5
            .Coord_Y = 25
            .Description = "Clave"
            .FieldName = "Clave"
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
            .BaseField = BaseFields.NOMBRE
            .Coord_X = 5
            .Coord_Y = 45
            .Description = "Nombre"
            .FieldName = "Nombre"
            .FieldType = "TEXTO"
            .isMandatory = False
            .Letter = ""
            .Length = 50
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 10
        End With
        columns.Add(column)

        column = New CLS_Template_Fields
        With column
            .BaseField = BaseFields.DESCRIPCION
            .Coord_X = 5
            .Coord_Y = 65
            .Description = "Descripcion"
            .FieldName = "Descripcion"
            .FieldType = "TEXTO"
            .isMandatory = False
            .Letter = ""
            .Length = 70
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 15
        End With
        columns.Add(column)

        column = New CLS_Template_Fields
        With column
            ' From here each NUMERO field uses NoBaseField and takes the next Letter in sequence,
            ' from A on this field up to U on IdBookPresupuestos.
            .BaseField = BaseFields.NoBaseField
            .Coord_X = 5
            .Coord_Y = 85
            .Description = "IdCatalogoCuentas"
            .FieldName = "IdCatalogoCuentas"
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
            .Description = "IdCatalogoDeptos"
            .FieldName = "IdCatalogoDeptos"
            .FieldType = "NUMERO"
            .isMandatory = False
            .Letter = "B"
            .Length = 50
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 25
        End With
        columns.Add(column)

        column = New CLS_Template_Fields
        With column
            .BaseField = BaseFields.NoBaseField
            .Coord_X = 5
            .Coord_Y = 125
            .Description = "IdBookPolizas"
            .FieldName = "IdBookPolizas"
            .FieldType = "NUMERO"
            .isMandatory = False
            .Letter = "C"
            .Length = 50
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 27
        End With
        columns.Add(column)

        column = New CLS_Template_Fields
        With column
            .BaseField = BaseFields.NoBaseField
            .Coord_X = 5
            .Coord_Y = 145
            .Description = "IdBookSaldos"
            .FieldName = "IdBookSaldos"
            .FieldType = "NUMERO"
            .isMandatory = False
            .Letter = "D"
            .Length = 50
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 30
        End With
        columns.Add(column)

        column = New CLS_Template_Fields
        With column
            .BaseField = BaseFields.NoBaseField
            .Coord_X = 5
            .Coord_Y = 165
            .Description = "IdCapturaContable"
            .FieldName = "IdCapturaContable"
            .FieldType = "NUMERO"
            .isMandatory = False
            .Letter = "E"
            .Length = 50
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 35
        End With
        columns.Add(column)

        column = New CLS_Template_Fields
        With column
            .BaseField = BaseFields.NoBaseField
            .Coord_X = 5
            .Coord_Y = 185
            .Description = "IdBalanzaComprobacion"
            .FieldName = "IdBalanzaComprobacion"
            .FieldType = "NUMERO"
            .isMandatory = False
            .Letter = "F"
            .Length = 50
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 38
        End With
        columns.Add(column)

        column = New CLS_Template_Fields
        With column
            .BaseField = BaseFields.NoBaseField
            .Coord_X = 5
            .Coord_Y = 205
            .Description = "IdPolizasPorFecha"
            .FieldName = "IdPolizasPorFecha"
            .FieldType = "NUMERO"
            .isMandatory = False
            .Letter = "G"
            .Length = 50
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 39
        End With
        columns.Add(column)

        column = New CLS_Template_Fields
        With column
            .BaseField = BaseFields.NoBaseField
            .Coord_X = 5
            .Coord_Y = 225
            .Description = "IdPolizasXFechaResumen"
            .FieldName = "IdPolizasXFechaResumen"
            .FieldType = "NUMERO"
            .isMandatory = False
            .Letter = "H"
            .Length = 50
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 40
        End With
        columns.Add(column)

        column = New CLS_Template_Fields
        With column
            .BaseField = BaseFields.NoBaseField
            .Coord_X = 5
            .Coord_Y = 245
            .Description = "IdAuxMensual"
            .FieldName = "IdAuxMensual"
            .FieldType = "NUMERO"
            .isMandatory = False
            .Letter = "I"
            .Length = 50
            .Read_Only = False
            .SectionType = "E"
            ' TabIndex 40 is shared by three fields in a row, so the tab order rises but is not
            ' unique; 50, 85 and 95 are also shared.
            .TabIndex = 40
        End With
        columns.Add(column)

        column = New CLS_Template_Fields
        With column
            .BaseField = BaseFields.NoBaseField
            .Coord_X = 5
            .Coord_Y = 265
            .Description = "IdAuxAnual"
            .FieldName = "IdAuxAnual"
            .FieldType = "NUMERO"
            .isMandatory = False
            .Letter = "J"
            .Length = 50
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 40
        End With
        columns.Add(column)

        column = New CLS_Template_Fields
        With column
            .BaseField = BaseFields.NoBaseField
            .Coord_X = 5
            .Coord_Y = 285
            .Description = "Book Rel Cuenta-Depto"
            .FieldName = "BookRelCuentaDepto"
            .FieldType = "NUMERO"
            .isMandatory = False
            .Letter = "K"
            .Length = 50
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 45
        End With
        columns.Add(column)


        column = New CLS_Template_Fields
        With column
            .BaseField = BaseFields.NoBaseField
            .Coord_X = 5
            .Coord_Y = 305
            .Description = "Id Balanza Comprobacion Anual"
            .FieldName = "IdBalanzaComprobacionAnual"
            .FieldType = "NUMERO"
            .isMandatory = False
            .Letter = "L"
            .Length = 50
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 50
        End With
        columns.Add(column)

        column = New CLS_Template_Fields
        With column
            .BaseField = BaseFields.NoBaseField
            .Coord_X = 5
            .Coord_Y = 325
            .Description = "Id Auxiliar Mensual Depto"
            .FieldName = "IdAuxiliarMensualDepto"
            .FieldType = "NUMERO"
            .isMandatory = False
            .Letter = "M"
            .Length = 50
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 50
        End With
        columns.Add(column)

        column = New CLS_Template_Fields
        With column
            .BaseField = BaseFields.NoBaseField
            .Coord_X = 5
            .Coord_Y = 345
            .Description = "Id Auxiliar Mensual Depto Nivel"
            .FieldName = "IdAuxiliarMensualDeptoNivel"
            .FieldType = "NUMERO"
            .isMandatory = False
            .Letter = "N"
            .Length = 50
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 55
        End With
        columns.Add(column)

        column = New CLS_Template_Fields
        With column
            .BaseField = BaseFields.NoBaseField
            .Coord_X = 5
            .Coord_Y = 365
            .Description = "Id Auxiliar Anual Depto"
            .FieldName = "IdAuxiliarAnualDepto"
            .FieldType = "NUMERO"
            .isMandatory = False
            .Letter = "O"
            .Length = 50
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 60
        End With
        columns.Add(column)

        column = New CLS_Template_Fields
        With column
            .BaseField = BaseFields.NoBaseField
            .Coord_X = 5
            .Coord_Y = 385
            .Description = "Id Auxiliar Anual Depto Nivel"
            .FieldName = "IdAuxiliarAnualDeptoNivel"
            .FieldType = "NUMERO"
            .isMandatory = False
            .Letter = "P"
            .Length = 50
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 65
        End With
        columns.Add(column)

        column = New CLS_Template_Fields
        With column
            .BaseField = BaseFields.NoBaseField
            .Coord_X = 5
            .Coord_Y = 405
            .Description = "Id Polizas x Fecha Resumen Depto"
            .FieldName = "IdPolizasxFechaResumenDepto"
            .FieldType = "NUMERO"
            .isMandatory = False
            .Letter = "Q"
            .Length = 50
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 70
        End With
        columns.Add(column)

        column = New CLS_Template_Fields
        With column
            .BaseField = BaseFields.NoBaseField
            .Coord_X = 5
            .Coord_Y = 425
            .Description = "Id Estado de Resultados"
            .FieldName = "IdEstadoResultados"
            .FieldType = "NUMERO"
            .isMandatory = False
            .Letter = "R"
            .Length = 50
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 75
        End With
        columns.Add(column)
        column = New CLS_Template_Fields
        With column
            .BaseField = BaseFields.NoBaseField
            .Coord_X = 5
            .Coord_Y = 445
            .Description = "Id Estado de Resultados x Depto"
            .FieldName = "IdEstadoResultadosxDepto"
            .FieldType = "NUMERO"
            .isMandatory = False
            .Letter = "S"
            .Length = 50
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 80
        End With
        columns.Add(column)


        column = New CLS_Template_Fields
        With column
            .BaseField = BaseFields.NoBaseField
            .Coord_X = 5
            .Coord_Y = 465
            .Description = "Id Balance General"
            .FieldName = "IdBalanceGeneral"
            .FieldType = "NUMERO"
            .isMandatory = False
            .Letter = "T"
            .Length = 50
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 85
        End With
        columns.Add(column)

        column = New CLS_Template_Fields
        With column
            .BaseField = BaseFields.NoBaseField
            .Coord_X = 5
            .Coord_Y = 485
            .Description = "Id Book Prespuestos"
            .FieldName = "IdBookPresupuestos"
            .FieldType = "NUMERO"
            .isMandatory = False
            .Letter = "U"
            .Length = 50
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 85
        End With
        columns.Add(column)

        column = New CLS_Template_Fields
        With column
            .BaseField = BaseFields.NoBaseField
            .Coord_X = 5
            .Coord_Y = 505
            .Description = "EsEmpresaConsolidadora"
            .FieldName = "EsEmpresaConsolidadora"
            ' The last two fields are one-character TEXTO values with no Letter.
            .FieldType = "TEXTO"
            .isMandatory = False
            .Letter = ""
            .Length = 1
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 95
        End With
        columns.Add(column)

        column = New CLS_Template_Fields
        With column
            .BaseField = BaseFields.NoBaseField
            .Coord_X = 5
            .Coord_Y = 525
            .Description = "lBloquearEditarPolizas"
            .FieldName = "lEditarPolizas"
            .FieldType = "TEXTO"
            .isMandatory = False
            .Letter = ""
            .Length = 1
            .Read_Only = False
            .SectionType = "E"
            .TabIndex = 95
        End With
        columns.Add(column)

        ' The collection holds the fields in the order they were added above.
        Return columns
    End Function
#End Region

#End Region

End Class
End Namespace
