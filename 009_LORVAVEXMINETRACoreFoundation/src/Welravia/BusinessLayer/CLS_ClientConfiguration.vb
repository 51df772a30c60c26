Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects

Namespace Welravia.BusinessLayer
    ''' <summary>
    ''' The client's general configuration (dbCONFIG99 of the Welravia database): company data, mail,
    ''' backups, logo, menu option type, training project.
    ''' </summary>
    Public Class CLS_ClientConfiguration
        Private ReadOnly m_Config As New DataLayer.CLS_CONFIG99

        ''' <summary>
        ''' The Welravia database unless set.
        ''' </summary>
        Public Property ConnectionString As String
            Get
                Return m_Config.ConnectionString
            End Get
            Set(ByVal value As String)
                m_Config.ConnectionString = value
            End Set
        End Property

        Public Function GetConfig() As CLS_WelraviaConfigurationInfo
            Return m_Config.GetConfig()
        End Function

        ''' <summary>
        ''' The configuration as the given user sees it.
        ''' </summary>
        Public Function GetConfig(ByVal UserName As String) As CLS_WelraviaConfigurationInfo
            Return m_Config.GetConfig(UserName)
        End Function

        ''' <summary>
        ''' Id 0 inserts and returns the new id; any other Id updates and returns that Id.
        ''' </summary>
        Public Function Save(ByVal ConfigurationInfo As CLS_WelraviaConfigurationInfo) As Integer
            If ConfigurationInfo Is Nothing Then Throw New Exception("CLS_ClientConfiguration.Save: No recibí la configuración.")
            If ConfigurationInfo.Id = 0 Then Return m_Config.Insert(ConfigurationInfo)
            m_Config.Update(ConfigurationInfo)
            Return ConfigurationInfo.Id
        End Function

        Public Function GetLogoFileData() As Byte()
            Return m_Config.GetLogoFileData()
        End Function

        Public Function GetOptionType() As Integer
            Return m_Config.GetOptionType()
        End Function

        Public Function UpdateOptionTypeId() As Integer
            Return m_Config.UpdateOptionTypeId()
        End Function

        Public Function UpdateTrainingProject(ByVal LastProductionProjectId As Integer) As Boolean
            Return m_Config.UpdateTrainingProject(LastProductionProjectId)
        End Function
    End Class
End Namespace
