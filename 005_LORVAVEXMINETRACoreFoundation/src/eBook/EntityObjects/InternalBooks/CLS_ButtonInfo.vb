' One configurable process button, with nested enums for its process type, its program and its
' program section. ProcessType is stored by enum position, while ProgramName and
' ProgramSectionName keep member names as strings, so the two kinds of enum must be changed in
' different ways. Strings start empty, and the Boolean switches start False.
Namespace eBook.EntityObjects.InternalBooks

    ''' <summary>
    ''' One process button of the iProcess book. ProgramName and ProgramSectionName hold eProgramName and
    ''' eSectionProgramName names; ProcessType and MinetraOptionType are stored as their enum positions, which
    ''' CTRL_ButtonConfig lists in this order.
    ''' </summary>
    Public Class CLS_ButtonInfo

        ''' <summary>
        ''' No member has an explicit value, so each takes its position from 0; inserting or
        ''' reordering members changes what stored positions mean.
        ''' </summary>
        Public Enum eType
            Process
            ExecutableFile
            Command
            OpenLink
            Stored
            SqlFile
            ReportWithParameters
            MinetraBook
            MinetraBus
            iBtnExe
            iBtnDll
            iBtnMinetra
        End Enum

        ''' <summary>
        ''' Rows store these as names, so reordering is harmless, but renaming a member breaks
        ''' matching against rows already saved.
        ''' </summary>
        Public Enum eProgramName
            eBook
            Documentos
            Scheduling
            MenuScheduleProcess
            xEBC900010
            xEBD620010
            EC580013
            eBc590014
            eBC820010
            eBDGFSW
            frmCapturaEncabezado
            ARBOLES_JERARQUICOS
            DISTRIBUCIONES
            Geopoint
            STW
            CoreFoundation_eBook_EntityObjects_InternalBooks_CLS_SubsetInfo
            CoreFoundation_eBook_EntityObjects_InternalBooks_CLS_IntegratorConfig_Info
        End Enum

        ''' <summary>
        ''' Stored by name like eProgramName, so a rename has the same effect.
        ''' </summary>
        Public Enum eSectionProgramName
            Documents
            EndProgram
            Documentos_List
            Procesos
            Agenda
            ScheduleButtons
            eSchedulesConfig
            eSubset
            xEBC560013
            EC580013Funct
            CapturaKeyPlatform
            CUENTA_CONTABLE
            AH_ENLACE
            SectionProgramName2
            SectionProgramName7
        End Enum

        Public Property Id As Integer
        Public Property Code As String = ""
        Public Property Description As String = ""
        Public Property Prompt As String = ""
        Public Property ProgramName As String = ""
        Public Property ProgramSectionName As String = ""
        Public Property Order As Integer
        ''' <summary>
        ''' Defaults to Process, the member at position 0.
        ''' </summary>
        Public Property ProcessType As eType
        Public Property ExeFullPath As String = ""
        Public Property ExeParameters As String = ""
        Public Property StoredProcedure As String = ""
        Public Property IconPath As String = ""
        Public Property MinetraOptionType As Welravia.EntityObjects.CLS_OptionTypeInfo.eMinetraElement
        Public Property OptionTypeId As String = ""
        Public Property MinetraParameters As String = ""
        Public Property IdConfiguracion As Integer
        ''' <summary>
        ''' Enabled also starts False, so a button built in code is disabled until it is set.
        ''' </summary>
        Public Property UpdateAfterExecution As Boolean
        Public Property Enabled As Boolean
        Public Property GroupKey As String = ""

    End Class
End Namespace
