' Manages integrator configurations and ties them to their pages and subsets through the
' configuration Key. Reads go through LoadParts, which fills Pages and Subsets from their own
' business classes, and Delete removes those children before the header row. Save keeps one
' configuration per key. GetItemPerms turns the integrator's process buttons into permission
' items, and VerifyIntegratorPermits makes sure the integrator system and its permissions exist in
' the permissions layer. The constants and twelve header fields answer IInternalBook.
Imports System.ComponentModel
Imports LORVAVEX.EVRERA.Classes
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.DataLayer.InternalBooks
Imports LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks
Imports Names = LORVAVEX.MINETRA.CoreFoundation.eBOOK.EntityObjects.InternalBooks.CLS_IntegratorConfig_Info.FieldNames

Namespace eBOOK.BusinessLayer.InternalBooks

    ''' <summary>
    ''' Internal book eIntegratorConfig: the integrator screens (version 2), each with its pages
    ''' (CLS_IntegratorPage_BAL) and subsets (CLS_IntegratorSubset_BAL), joined by Key.
    ''' </summary>
    Public Class CLS_IntegratorConfig_BAL
        Inherits CLS_InternalBook
        Implements IInternalBook

        Public Const m_BookName As String = CLS_IntegratorConfig_DAL.BookName
        Public Const m_BookDescription As String = "Configuración de integradores"
        Public Const m_Version As String = "1.0.0.0"
        Public Const m_FixedTableName As Boolean = True

        Private ReadOnly m_DAL As New CLS_IntegratorConfig_DAL

        ''' <summary>
        ''' The configuration with its pages and subsets; Nothing when there is none.
        ''' </summary>
        Public Function GetIntegratorConfig(ByVal Id As Integer) As CLS_IntegratorConfig_Info
            ' The two overloads differ only in how the header row is found; the children are
            ' loaded the same way.
            Return LoadParts(m_DAL.GetEntityObject(Id))
        End Function

        Public Function GetIntegratorConfig(ByVal Key As String) As CLS_IntegratorConfig_Info
            Return LoadParts(m_DAL.GetEntityObject(Key))
        End Function

        ''' <summary>
        ''' Passes Nothing through, so a missing configuration returns Nothing and no child query
        ''' runs. Otherwise the children are looked up by Info.Key, not by id.
        ''' </summary>
        Private Shared Function LoadParts(ByVal Info As CLS_IntegratorConfig_Info) As CLS_IntegratorConfig_Info
            If Info IsNot Nothing Then
                Info.Pages = New CLS_IntegratorPage_BAL().GetPages(Info.Key)
                Info.Subsets = New CLS_IntegratorSubset_BAL().GetSubsets(Info.Key)
            End If
            Return Info
        End Function

        Public Function GetSimpleReport() As DataTable
            Return m_DAL.GetSimpleReport()
        End Function

        ''' <summary>
        ''' Adds the configuration (Id 0) or rewrites it; returns its id. The key must be given and
        ''' belong to no other configuration.
        ''' </summary>
        Public Function Save(ByVal Info As CLS_IntegratorConfig_Info) As Integer
            ' OrElse keeps Info.Key from being read when Info is Nothing; a blank key fails too.
            If Info Is Nothing OrElse String.IsNullOrWhiteSpace(Info.Key) Then Throw New Exception("CLS_IntegratorConfig_BAL.Save: No recibí la clave del integrador.")
            Dim Existing As CLS_IntegratorConfig_Info = m_DAL.GetEntityObject(Info.Key)
            ' Compares the id of the row that already holds the key. Saving a new configuration
            ' (Id 0) with an existing key throws, and so does renaming configuration 4 to the key
            ' of configuration 9.
            If Existing IsNot Nothing AndAlso Existing.Id <> Info.Id Then Throw New Exception(String.Format("CLS_IntegratorConfig_BAL.Save: Ya existe un integrador con la clave [{0}].", Info.Key))
            ' An Id of zero or less inserts and stores the new id in Info; otherwise the row is
            ' updated.
            If Info.Id <= 0 Then
                Info.Id = m_DAL.Insert(Info)
            Else
                m_DAL.Update(Info)
            End If
            Return Info.Id
        End Function

        ''' <summary>
        ''' Deletes the configuration of that key with its pages and subsets.
        ''' </summary>
        Public Function Delete(ByVal Key As String) As Boolean
            ' Loads through GetIntegratorConfig so that Pages and Subsets are filled. An unknown
            ' key returns False before anything is deleted.
            Dim Info As CLS_IntegratorConfig_Info = GetIntegratorConfig(Key)
            If Info Is Nothing Then Return False
            Dim PageBAL As New CLS_IntegratorPage_BAL
            ' Deletes the children first, by configuration key plus page name or subset key, so
            ' none is left referring to a removed header.
            For Each Page As CLS_IntegratorPage_Info In Info.Pages
                PageBAL.Delete(Key, Page.Name)
            Next
            Dim SubsetBAL As New CLS_IntegratorSubset_BAL
            For Each Subset As CLS_IntegratorSubset_Info In Info.Subsets
                SubsetBAL.Delete(Key, Subset.SubsetKey)
            Next
            ' The children's results are not checked; the return value reports the header deletion
            ' only.
            Return m_DAL.Delete(Info.Id) > 0
        End Function

        ''' <summary>
        ''' The process buttons of the integrator, as items whose permission a group can be given
        ''' (type BOTON_PROCESO, code of the button).
        ''' </summary>
        Public Function GetItemPerms(ByVal Id As Integer) As CLS_ITEM_PERMITS
            ' Finds buttons by the program name of the configuration entity and by the
            ' configuration id, so only this integrator's buttons are listed.
            Dim Filter As New CLS_ButtonInfo With {.ProgramName = CLS_ButtonInfo.eProgramName.CoreFoundation_eBook_EntityObjects_InternalBooks_CLS_IntegratorConfig_Info.ToString,
                                                   .IdConfiguracion = Id}
            Dim Result As New CLS_ITEM_PERMITS
            Dim Buttons As List(Of CLS_ButtonInfo) = New CLS_Button().FindBy(Filter)
            ' When FindBy returns Nothing the loop is skipped, and the caller still gets a
            ' CLS_ITEM_PERMITS object rather than Nothing.
            If Buttons IsNot Nothing Then
                For Each Button As CLS_ButtonInfo In Buttons
                    Result.Items.Add(New CLS_ITEM_PERMITS.CLS_ITEM_INFO With {.Type = "BOTON_PROCESO", .Code = Button.Code, .Description = Button.Description})
                Next
            End If
            Return Result
        End Function

        ''' <summary>
        ''' Registers the INTEGRADOR system if it is missing, then creates its permissions, one for
        ''' each member of CLS_IntegratorConfig_Info.Permissions.ePermissions with its number and
        ''' description, on every call.
        ''' </summary>
        Public Function VerifyIntegratorPermits() As Boolean
            Try
                Dim _SystemBAL As New ABCP.BusinessLayer.CLS_System
                Dim ModulePermis As ABCP.EntityObjects.CLS_SystemInfo = _SystemBAL.GetEntityObject(CLS_IntegratorConfig_Info.Permissions.SystemCode)
                Dim iSystemId As Integer = 0

                ' Treats the system as missing when the lookup gives Nothing or an id of zero or
                ' less; it is then saved with the code and name from the Permissions class.
                If ModulePermis Is Nothing OrElse ModulePermis.Id <= 0 Then
                    ModulePermis = New ABCP.EntityObjects.CLS_SystemInfo
                    With ModulePermis
                        .Code = CLS_IntegratorConfig_Info.Permissions.SystemCode
                        .Description = CLS_IntegratorConfig_Info.Permissions.SystemName
                    End With
                    iSystemId = _SystemBAL.Save(ModulePermis)
                Else
                    iSystemId = ModulePermis.Id
                End If

                ' If the save yields no positive id, the method returns False and creates no
                ' permissions.
                If iSystemId > 0 Then
                    Dim _Permission As New ABCP.BusinessLayer.CLS_Permission
                    Dim PermissionsType As Type = GetType(CLS_IntegratorConfig_Info.Permissions.ePermissions)
                    ' Each enum member's integer value becomes the permission number and its
                    ' DescriptionAttribute text the description. A member without that attribute
                    ' makes Description Nothing and ends in the catch.
                    For Each Permission As CLS_IntegratorConfig_Info.Permissions.ePermissions In [Enum].GetValues(PermissionsType)
                        Dim Description As DescriptionAttribute = CType(Attribute.GetCustomAttribute(PermissionsType.GetField(Permission.ToString), GetType(DescriptionAttribute)), DescriptionAttribute)
                        ' Called for every member on every run, even when the permission already
                        ' exists.
                        _Permission.CreateSystemPermission(iSystemId, CInt(Permission), Description.Description, True)
                    Next
                    Return True
                End If
                Return False
            Catch ex As Exception
                ' Writes any failure to the console and rethrows it with the method name prefixed;
                ' the new exception carries only the message.
                Dim msg As String = String.Format("CLS_IntegratorConfig_BAL.VerifyIntegratorPermits: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
        End Function

        ''' <summary>
        ''' Adds twelve header fields; the last argument numbers them 0 to 11 in the order they are
        ''' added.
        ''' </summary>
        Public Function GetTemplateFieldCollection() As CLS_Template_Field_Collection
            Dim tfc As New CLS_Template_Field_Collection
            tfc.Add(HeaderField(Names.Key, "Clave", "CLAVE", 1, 0))
            tfc.Add(HeaderField(Names.Name, "Nombre", "TEXTO", 2, 1))
            tfc.Add(HeaderField(Names.Description, "Descripción", "TEXTO", 3, 2))
            tfc.Add(HeaderField(Names.ShowEmailButton, "Botón de correo", "NUMERO", 0, 3))
            tfc.Add(HeaderField(Names.SummaryTypeNum, "Totales numéricos", "NUMERO", 0, 4))
            tfc.Add(HeaderField(Names.UseSchedule, "Usa agenda", "NUMERO", 0, 5))
            tfc.Add(HeaderField(Names.BookName, "Book", "TEXTO", 0, 6))
            tfc.Add(HeaderField(Names.ViewKey, "Vista", "TEXTO", 0, 7))
            tfc.Add(HeaderField(Names.ScheduleKey, "Agenda", "TEXTO", 0, 8))
            tfc.Add(HeaderField(Names.AddProcessId, "Proceso al agregar", "NUMERO", 0, 9))
            tfc.Add(HeaderField(Names.EditProcessId, "Proceso al editar", "NUMERO", 0, 10))
            tfc.Add(HeaderField(Names.DeleteProcessId, "Proceso al borrar", "NUMERO", 0, 11))
            Return tfc
        End Function

#Region "IBook members"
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
                Return m_FixedTableName
            End Get
        End Property
        Public Function GetTemplateFieldStruct() As CLS_Template_Field_Collection Implements IInternalBook.GetTemplateFieldStruct
            Return GetTemplateFieldCollection()
        End Function
#End Region
    End Class

End Namespace
