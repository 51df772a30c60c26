' Business-layer wrapper for module variables. Each public method forwards to one data-access
' object made in the constructor and returns its result unchanged. The connection string is kept
' here as well and copied into that object whenever it is set, so callers configure it through
' this class.
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Namespace Welravia.BusinessLayer
Public Class CLS_ModuleVariablesBAL

#Region "Atributos"
    Private m_ConnectionString As String
    Private m_ModuleVariablesDAL As CLS_ModuleVariablesDAL
#End Region

#Region "Propiedades"
    Public Property ConnectionString As String
        Get
            Return m_ConnectionString
        End Get
        Set(value As String)
            m_ConnectionString = value
            ' The null guard only matters if the data object is missing; the constructor always
            ' creates it, so a value set here reaches the data layer.
            If Not m_ModuleVariablesDAL Is Nothing Then
                m_ModuleVariablesDAL.ConnectionString = m_ConnectionString
            End If
        End Set
    End Property
#End Region
#Region "Constructores"
    ''' <summary>
    ''' No connection string is passed here; callers assign ConnectionString afterwards to choose
    ''' one.
    ''' </summary>
    Public Sub New()
        m_ModuleVariablesDAL = New CLS_ModuleVariablesDAL
    End Sub
#End Region
#Region "Métodos Públicos"
    Public Function Insert(ByVal ModuleVariablesInfo As CLS_ModuleVariablesInfo) As Integer
        Return m_ModuleVariablesDAL.Insert(ModuleVariablesInfo)
    End Function
    Public Function Update(ByVal ModuleVariablesInfo As CLS_ModuleVariablesInfo) As Integer
        Return m_ModuleVariablesDAL.Update(ModuleVariablesInfo)
    End Function
    Public Function Delete(ByVal ModuleVarianlesInfo As EntityObjects.CLS_ModuleVariablesInfo) As Integer
        Return m_ModuleVariablesDAL.Delete(ModuleVarianlesInfo)
    End Function
    Public Function findBy(ByVal Var As CLS_ModuleVariablesInfo) As CLS_ModuleVariablesInfo()

        Return m_ModuleVariablesDAL.findBy(Var)
    End Function

    ''' <summary>
    ''' Obtiene la lista de variables.
    ''' </summary>
    ''' <returns>Manda las variables del sistema que se encuentran en la Base de Datos</returns>
    ''' <remarks></remarks>
    Public Function GetSimpleHelpTable() As DataTable
        Return m_ModuleVariablesDAL.GetSimpleHelpTable
    End Function
    ''' <summary>
    ''' Hands OptionType to the data layer's matching overload; the parameterless version above
    ''' sends none.
    ''' </summary>
    Public Function GetSimpleHelpTable(ByVal OptionType As String) As DataTable
        Return m_ModuleVariablesDAL.GetSimpleHelpTable(OptionType)
    End Function

#End Region
End Class
End Namespace
