' Exposes satellite records, registration and serial keys to the business layer, forwarding almost
' every call to one data-access object whose connection string is read and written through the
' ConnectionString property. Serial-key lookups go to a license service proxy instead, which is
' activated before each query. VerifyProductExpiration adds a rule on top: once an unkeyed
' satellite is more than ten days past expiration, each check logs a warning entry and may show a
' message. After three logged warnings the check reports False.
Imports System.Windows.Forms
Imports LORVAVEX.EVRERA
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.EntityObjects
Imports LORVAVEX.MINETRA.CoreFoundation.CHK_NET.DataLayer

Namespace Chk_Net.BusinessLayer

    Public Class CLS_SatelliteBAL
        ''' <summary>
        ''' Created along with the instance; every pass-through method and the ConnectionString
        ''' property work on this same object.
        ''' </summary>
        Private m_SatelliteDAL As New CLS_SatelliteDAL

        Property ConnectionString() As String
            Get
                Return m_SatelliteDAL.ConnectionString
            End Get
            Set(ByVal value As String)
                m_SatelliteDAL.ConnectionString = value
            End Set
        End Property

#Region " Public Methods "

        Public Function GetSatellite(ByVal ProgramCode As String) As CLS_SatelliteInfo
            Return m_SatelliteDAL.GetSatellite(ProgramCode)
        End Function

        Public Function GetSatellites() As List(Of CLS_SatelliteInfo)
            Return m_SatelliteDAL.GetSatellites()
        End Function

        Public Function GetSatellites(ByVal ConnectionString As String) As List(Of CLS_SatelliteInfo)
            Return m_SatelliteDAL.GetSatellites(ConnectionString)
        End Function
        Public Function RegisterSatellite(ByVal ProgramCode As String, ByVal Version As String) As Boolean
            Return m_SatelliteDAL.RegisterSatellite(ProgramCode, Version)
        End Function
        Public Function RegisterSatelliteSerialKey(ByVal ProgramCode As String, ByVal SerialKey As String) As Boolean
            Return m_SatelliteDAL.RegisterSatelliteSerialKey(ProgramCode, SerialKey)
        End Function
        Public Function RegisterSatelliteSerialKey(ByVal ProgramCode As String, ByVal SerialKey As String, ByVal ExpirationDate As DateTime) As Boolean
            Return m_SatelliteDAL.RegisterSatelliteSerialKey(ProgramCode, SerialKey, ExpirationDate)
        End Function
        Public Function UnregisterSatellite(ProgramCode As String) As Boolean
            Return m_SatelliteDAL.UnRegisterSatellite(ProgramCode)
        End Function
        Public Function GetSatelliteSerialKey(ProgramCode As String, SerialKey As String) As CLS_SatelliteSerialKeyInfo
            Dim l_LicenseService As New CLS_LicenseServiceProxy
            ' Activation is called before the lookup, but its result is not checked, so the lookup
            ' runs either way.
            l_LicenseService.LicenseServiceActive()
            Return l_LicenseService.GetSatelliteSerialKey(ProgramCode, SerialKey)
        End Function
#End Region

        ''' <summary>
        ''' Returns False only for a matching satellite that has no serial key, is more than ten
        ''' days past expiration, and already has three or more warning entries in the log; every
        ''' other case returns True, including an empty or missing satellite list.
        ''' </summary>
        Public Function VerifyProductExpiration(ByVal ProgramCode As String) As Boolean
            Dim l_Result As Boolean = True

            ' Satellites are loaded through a new instance with its own data-access object, not
            ' through m_SatelliteDAL.
            Dim l_SatelliteBAL As New CLS_SatelliteBAL
            Dim l_Satellites = l_SatelliteBAL.GetSatellites()
            If Not l_Satellites Is Nothing AndAlso l_Satellites.Count > 0 Then
                For Each l_Satellite In l_Satellites
                    ' Both program codes are trimmed and upper-cased before matching, so " abc"
                    ' matches "ABC".
                    Select Case l_Satellite.ProgramCode.Trim.ToUpper
                        Case ProgramCode.Trim.ToUpper
                            ' Counts days from expiration to now, positive once expired: expiring
                            ' on the 1st and checking on the 15th gives 14, which passes the test
                            ' below. A future expiration gives a negative count.
                            Dim l_ExpirationDays As Integer = DateDiff(DateInterval.Day, l_Satellite.ExpirationDate, Now())
                            If l_ExpirationDays > 10 Then
                                ' VB's = treats a Nothing serial key as equal to an empty string,
                                ' so both count as unkeyed.
                                If l_Satellite.SerialKey = String.Empty Then
                                    Dim AvisoEstandar = String.Format("{0}: Aviso expiración de su licencia.", ProgramCode)

                                    'Verify if this message already has ocurrences.
                                    Dim l_BitacoraBAL As New Welravia.BusinessLayer.CLS_Bitacora
                                    ' Counts earlier warnings by looking up log entries of this
                                    ' type and text dated between the expiration date and now.
                                    Dim l_bitacora = l_BitacoraBAL.GetBitacora(l_Satellite.ExpirationDate, Now(), Welravia.EntityObjects.CLS_BitacoraInfo.eType.ValidacionDeProcesos, AvisoEstandar)


                                    If Not l_bitacora Is Nothing Then
                                        ' The new warning is logged before the limit test. With 2
                                        ' prior entries this is warning 3 and the method returns
                                        ' True. With 3 prior entries it logs warning 4, shows no
                                        ' message box and returns False.
                                        RegistrarAviso(ProgramCode, AvisoEstandar, l_bitacora.Count + 1)
                                        If l_bitacora.Count >= 3 Then
                                            Return False
                                        End If
                                    Else
                                        RegistrarAviso(ProgramCode, AvisoEstandar, 1)
                                    End If

                                End If
                            End If
                    End Select
                Next
            End If

            Return l_Result
        End Function

        ''' <summary>
        ''' Always writes a log entry under the current global user, then shows the message box only
        ''' for warning numbers 1 to 3; returns True in every case.
        ''' </summary>
        Private Function RegistrarAviso(ByVal ProgramCode As String, AvisoEstandar As String, ByVal NumeroDeAviso As Integer) As Boolean

            Dim l_Bitacora As New Welravia.BusinessLayer.CLS_Bitacora
            l_Bitacora.PushBitacora([GLOBAL].gUsuario.ID, Welravia.EntityObjects.CLS_BitacoraInfo.eType.ValidacionDeProcesos, AvisoEstandar)

            If NumeroDeAviso <= 3 Then
                MessageBox.Show(String.Format("Su licencia de {0} expiró. Favor de contactar a su proveedor de licenciamiento. Solo se le avisará 3 veces antes de que sean deshabilitadas algunas funciones del sistema. Aviso {1} de 3.", ProgramCode, NumeroDeAviso))
            End If

            Return True
        End Function


    End Class

End Namespace
