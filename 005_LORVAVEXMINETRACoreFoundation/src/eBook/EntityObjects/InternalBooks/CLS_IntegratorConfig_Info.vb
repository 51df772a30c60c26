Imports System.ComponentModel

Namespace eBOOK.EntityObjects.InternalBooks

    ''' <summary>
    ''' Configuration of one integrator screen. Pages and Subsets are not columns and have no
    ''' FieldNames entry. No constructor fills them, so they stay Nothing until assigned.
    ''' </summary>
    Public Class CLS_IntegratorConfig_Info

        Public Property Id() As Integer

        Public Property Key() As String

        Public Property Name() As String

        Public Property Description() As String

        Public Property ShowEmailButton() As Boolean

        Public Property SummaryTypeNum() As Boolean


        Public Property UseSchedule() As Boolean

        Public Property BookName() As String

        Public Property ViewKey() As String

        Public Property ScheduleKey() As String

        ''' <summary>
        ''' Process ids read as 0 when no value is assigned.
        ''' </summary>
        Public Property AddProcessId() As Integer

        Public Property EditProcessId() As Integer

        Public Property DeleteProcessId() As Integer

        Public Property Pages() As List(Of CLS_IntegratorPage_Info)

        Public Property Subsets() As List(Of CLS_IntegratorSubset_Info)


        Public Class FieldNames

            ''' <summary>
            ''' The Id property maps to the NUM_DOC column, not to a column named Id.
            ''' </summary>
            Public Const Id As String = "NUM_DOC"

            Public Const Key As String = "Key"

            Public Const Name As String = "Name"

            Public Const Description As String = "Description"

            Public Const ShowEmailButton As String = "ShowEmailButton"

            Public Const SummaryTypeNum As String = "SummaryTypeNum"


            Public Const UseSchedule As String = "UseSchedule"

            Public Const BookName As String = "BookName"

            Public Const ViewKey As String = "ViewKey"

            Public Const ScheduleKey As String = "ScheduleKey"

            Public Const AddProcessId As String = "AddProcessId"

            Public Const EditProcessId As String = "EditProcessId"

            Public Const DeleteProcessId As String = "DeleteProcessId"

        End Class

        Public Class Permissions
            ''' <summary>
            ''' Code and name carry the same value.
            ''' </summary>
            Public Const SystemCode As String = "INTEGRADOR"
            Public Const SystemName As String = "INTEGRADOR"

            ''' <summary>
            ''' Each member has an explicit number and a Description with its display text; give a
            ''' new member a new number.
            ''' </summary>
            Public Enum ePermissions
                ''' <summary>
                ''' Permiso para acceso a agregar  en el sistema de acuerdo a la configuracion de permisos.
                ''' </summary>
                <Description("Agregar")> AGREGAR = 0
                ''' <summary>
                ''' Permiso para acceso a editar en el sistema de acuerdo a la configuracion de permisos.
                ''' </summary>
                <Description("Editar")> EDITAR = 1
                ''' <summary>
                ''' Permiso para acceso a borrar en el sistema de acuerdo a la configuracion de permisos.
                ''' </summary>
                <Description("Borrar")> BORRAR = 2

                <Description("Solo lectura")> SOLO_LECTURA = 3

                <Description("Exportar Excel")> EXPORTAR_EXCEL = 4

            End Enum

        End Class

    End Class

End Namespace
