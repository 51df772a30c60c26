Imports LORVAVEX.MINETRA.CoreFoundation.Welravia.EntityObjects
Imports LORVAVEX.EVRERA.[GLOBAL]
Imports LORVAVEX.MINETRA.CoreFoundation.Chk_Net.BusinessLayer
Namespace Welravia.BusinessLayer
''' <summary>
''' Stores the product version record and reports the version to the licence service.
''' </summary>
Public Class CLS_ProductInfo
    Public Const WelraviaExeFile As String = "Welravia.exe"
    Private m_ProductVersionDAL As DataLayer.CLS_ProductInfo
    ''' <summary>
    ''' Cadena de conexión con la base de datos.
    ''' </summary>
    ''' <remarks></remarks>
    Public Property ConnectionString() As String
        Get
            Return m_ProductVersionDAL.ConnectionString
        End Get
        Set(ByVal value As String)
            m_ProductVersionDAL.ConnectionString = value
        End Set
    End Property
    ''' <summary>
    ''' Constructor por default
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        m_ProductVersionDAL = New DataLayer.CLS_ProductInfo
    End Sub
    ''' <summary>
    ''' Obtiene las versión de los objetos que componen el producto.
    ''' </summary>
    ''' <returns>Objeto con la definición de las versiones.</returns>
    ''' <remarks></remarks>
    Public Function GetEntityObject() As EntityObjects.CLS_ProductInfo
        Return m_ProductVersionDAL.GetEntityObject
    End Function
    ''' <summary>
    ''' Guarda la versión 
    ''' </summary>
    ''' <param name="ProductInfo">Objeto que describe la versión de los ojetos.</param>
    ''' <returns>Id del objeto guardado</returns>
    ''' <remarks></remarks>
    Public Function Save(ByVal ProductInfo As EntityObjects.CLS_ProductInfo) As Integer
        Try
            Dim Result As Integer = 0
            If Not ProductInfo Is Nothing Then
                If ProductInfo.Id = 0 Then
                    Result = m_ProductVersionDAL.Insert(ProductInfo)
                Else
                    Result = m_ProductVersionDAL.Update(ProductInfo)
                End If
                ' Reporting to the licence service is best effort: any failure here is discarded,
                ' so the saved version stands and Result is still returned.
                Try
                    Dim LicenseProxy As New CLS_LicenseServiceProxy
                    LicenseProxy.LicenseServiceActive()
                    ' ProjectCode must convert to Integer; a non-numeric code throws and is
                    ' discarded by the handler below.
                    LicenseProxy.UpdateProjectVersion(CType(LORVAVEX.EVRERA.[GLOBAL].CONFIG.ProjectCode, Integer), ProductInfo.WelraviaVersion)
                Catch ex As Exception

                End Try

                Return Result
            Else
                Throw New Exception("No se recibieron los parámetros para realizar esta operación.")
            End If
        Catch ex As Exception
            Dim Msg As String = String.Format("CLS_ProductInfo.Save: {0}", ex.Message)
            Console.WriteLine(Msg)
            Throw New Exception(Msg)
        End Try
    End Function

    ''' <summary>
    ''' Guarda la versíón actual 
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Save() As Integer
        ' Any failure, including a Nothing record from the data layer, returns -1 instead of
        ' throwing.
        Try
            ' This literal is the version written by this overload.
            Dim Version As String = "5.2.0.7"
            Dim ProductInfo As EntityObjects.CLS_ProductInfo = m_ProductVersionDAL.GetEntityObject
            If Not String.IsNullOrEmpty(Version) Then
                ProductInfo.WelraviaVersion = Version
                Save(ProductInfo)
            End If
            ' Returns the Id held by the loaded record, not the value returned by
            ' Save(ProductInfo).
            Return CInt(ProductInfo.Id)
        Catch ex As Exception
            Return -1
        End Try
    End Function
End Class
End Namespace
