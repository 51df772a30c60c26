' Business wrapper over the general configuration data layer. The constructor creates the data
' object that every member delegates to, including the connection string.
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer.Sinf
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.DataLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.BusinessLayer
Imports LORVAVEX.MINETRA.CoreFoundation.eBook.EntityObjects.Sinf

Namespace eBook.BusinessLayer.Sinf
Public Class CLS_GeneralConfigBAL
    Private m_ConfigGralDAL As CLS_GeneralConfigDAL
    Public Const BookName = "eConfigGral"
    Private Const TemplateVersion = "4.4.1.1"
    Property ConnectionString() As String
        Get
            Return m_ConfigGralDAL.ConnectionString
        End Get
        Set(ByVal Value As String)
            m_ConfigGralDAL.ConnectionString = Value
        End Set
    End Property
    Sub New()
        m_ConfigGralDAL = New CLS_GeneralConfigDAL
    End Sub

    Public Function GetEntityObject() As CLS_GeneralConfigInfo
        Return m_ConfigGralDAL.GetEntityObject
    End Function

    ''' <summary>
    ''' Any exception from the data layer is swallowed and String.Empty is returned, so an empty
    ''' result can mean either failure or no value.
    ''' </summary>
    Public Function GetCtaBajaCoparmex() As String
        Try
            Return m_ConfigGralDAL.GetCtaBajaCoparmex
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function
End Class
End Namespace
