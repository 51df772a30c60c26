' Builds the two replication strings for a hotel company record and passes local-company lookups
' through to the data layer. GetTabEstChain and GetTabCiaChain each write "NAME=value" pairs from
' the same CLS_HotelCompanyInfo. The pairs are separated by character code 17 and closed by
' character code 20. Each builder then puts a fixed code and a 10-digit checksum from NumChars in
' front of the payload. Both builders catch any error, write it to the console and rethrow a plain
' Exception whose message starts with the method name.
Imports System.Text

Namespace CRM.BusinessLayer
    Public Class CLS_HotelCompanyBAL

        ''' <summary>
        ''' Each chain starts with one of these prefixes, written as is, inner space included:
        ''' TabEst for GetTabEstChain and TabCia for GetTabCiaChain.
        ''' </summary>
        Private Const TabEstReplicationCode As String = "008 010"
        Private Const TabCiaReplicationCode As String = "008 011"

#Region " Establece la cadena de replicación "

        ''' <summary>
        ''' Returns "&lt;code&gt; &lt;checksum&gt; &lt;payload&gt;". For example, with CveCia "A1"
        ''' the payload begins "CLAVE=A1", and each later pair is preceded by character code 17. A
        ''' Nothing Company fails on the first property read and comes out as the wrapped Exception.
        ''' </summary>
        Public Shared Function GetTabEstChain(ByVal Company As EntityObjects.CLS_HotelCompanyInfo) As String
            Dim str As String = Nothing
            Try
                Dim sb As New StringBuilder

                With Company
                    sb.Append(String.Format("{0}={1}", "CLAVE", .CveCia))
                    sb.Append(String.Format("{0}{1}={2}", Chr(17), "DESC", .NomCia))
                    sb.Append(String.Format("{0}{1}={2}", Chr(17), "TYPTAB", .TypTab))
                    sb.Append(String.Format("{0}{1}={2}", Chr(17), "ORIEMP", .OriEmp))
                    ' OTRO19 and OTRO20 are written only when non-empty. The four pairs above are
                    ' always written, even when blank, because String.Format renders Nothing as an
                    ' empty string.
                    If Not String.IsNullOrEmpty(.Otro19) Then sb.Append(String.Format("{0}{1}={2}", Chr(17), "OTRO19", .Otro19))
                    If Not String.IsNullOrEmpty(.Otro20) Then sb.Append(String.Format("{0}{1}={2}", Chr(17), "OTRO20", .Otro20))
                    ' The terminator is part of the emitted payload, but NumChars strips it, so it
                    ' never counts toward the checksum.
                    sb.Append(Chr(20))
                End With
                ' The checksum is computed over the same builder text that follows it, so both
                ' must be read after the terminator is appended.
                str = String.Format("{0} {1} {2}", TabEstReplicationCode, NumChars(sb.ToString), sb.ToString)
            Catch ex As Exception
                Dim msg As String = String.Format("HotelCompanyBAL.GetTabEstChain: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return str
        End Function

#End Region

#Region " Establece la cadena de réplica "

        ''' <summary>
        ''' Uses the same layout as GetTabEstChain, but with 31 pairs whose keys end in "73". All of
        ''' them are written unconditionally, so an empty property still appears as "KEY=".
        ''' </summary>
        Public Shared Function GetTabCiaChain(ByVal Company As EntityObjects.CLS_HotelCompanyInfo) As String
            Dim str As String = Nothing
            Try
                Dim sb As New StringBuilder

                With Company
                    sb.Append(String.Format("{0}={1}", "CVECIA73", .CveCia))
                    sb.Append(String.Format("{0}{1}={2}", Chr(17), "NOMCIA73", .NomCia))
                    sb.Append(String.Format("{0}{1}={2}", Chr(17), "TYPTAB73", .TypTab))
                    sb.Append(String.Format("{0}{1}={2}", Chr(17), "CIUDAD73", .Ciudad))
                    sb.Append(String.Format("{0}{1}={2}", Chr(17), "CODPOS73", .CodPos))
                    sb.Append(String.Format("{0}{1}={2}", Chr(17), "COLONI73", .Coloni))
                    sb.Append(String.Format("{0}{1}={2}", Chr(17), "DIRECC73", .Direcc))
                    sb.Append(String.Format("{0}{1}={2}", Chr(17), "EMAIL_73", .Email))
                    sb.Append(String.Format("{0}{1}={2}", Chr(17), "ESTADO73", .Estado))
                    sb.Append(String.Format("{0}{1}={2}", Chr(17), "FAX___73", .Fax))
                    sb.Append(String.Format("{0}{1}={2}", Chr(17), "PAIS__73", .Pais))
                    sb.Append(String.Format("{0}{1}={2}", Chr(17), "RAZONS73", .RazonS))
                    sb.Append(String.Format("{0}{1}={2}", Chr(17), "RFC___73", .RFC))
                    sb.Append(String.Format("{0}{1}={2}", Chr(17), "TELEFO73", .Telefo))
                    sb.Append(String.Format("{0}{1}={2}", Chr(17), "FOLCED73", .FolCed))
                    sb.Append(String.Format("{0}{1}={2}", Chr(17), "CONTA173", .Conta1))
                    sb.Append(String.Format("{0}{1}={2}", Chr(17), "CONTA273", .Conta2))
                    sb.Append(String.Format("{0}{1}={2}", Chr(17), "CONTA373", .Conta3))
                    sb.Append(String.Format("{0}{1}={2}", Chr(17), "PUESC173", .PuesC1))
                    sb.Append(String.Format("{0}{1}={2}", Chr(17), "PUESC273", .PuesC2))
                    sb.Append(String.Format("{0}{1}={2}", Chr(17), "PUESC373", .PuesC3))
                    sb.Append(String.Format("{0}{1}={2}", Chr(17), "EMAIL173", .Email1))
                    sb.Append(String.Format("{0}{1}={2}", Chr(17), "EMAIL273", .Email2))
                    sb.Append(String.Format("{0}{1}={2}", Chr(17), "EMAIL373", .Email3))
                    sb.Append(String.Format("{0}{1}={2}", Chr(17), "EXTC1_73", .ExtC1))
                    sb.Append(String.Format("{0}{1}={2}", Chr(17), "EXTC2_73", .ExtC2))
                    sb.Append(String.Format("{0}{1}={2}", Chr(17), "EXTC3_73", .ExtC3))
                    sb.Append(String.Format("{0}{1}={2}", Chr(17), "TELC1_73", .TelC1))
                    sb.Append(String.Format("{0}{1}={2}", Chr(17), "TELC2_73", .TelC2))
                    sb.Append(String.Format("{0}{1}={2}", Chr(17), "TELC3_73", .TelC3))
                    sb.Append(String.Format("{0}{1}={2}", Chr(17), "CVSEME73", .CvSeme))
                    sb.Append(Chr(20))
                End With
                str = String.Format("{0} {1} {2}", TabCiaReplicationCode, NumChars(sb.ToString), sb.ToString)
            Catch ex As Exception
                Dim msg As String = String.Format("HotelCompanyBAL.GetTabCiaChain: {0}", ex.Message)
                Console.WriteLine(msg)
                Throw New Exception(msg)
            End Try
            Return str
        End Function

#End Region

#Region " Calcula el check char "

        ''' <summary>
        ''' Removes every character code 20, trims surrounding spaces, adds up the character codes
        ''' of the remaining characters and left-pads the decimal sum to 10 digits. Example: "AB"
        ''' gives 65+66=131, returned as "0000000131"; empty input returns "0000000000". The sum is
        ''' an Integer, so it never has more than 10 digits and Right never cuts any. A sum beyond
        ''' Integer range throws an overflow exception, which the calling builder wraps.
        ''' </summary>
        Private Shared Function NumChars(ByVal cDatos1 As String) As String
            cDatos1 = Replace(cDatos1, Chr(20), "") 'eliminando caracteres de finalización
            Dim i As Integer, nSuma1 As Integer
            Dim num As Integer = Len(Trim(cDatos1))
            For i = 1 To num
                nSuma1 = nSuma1 + Asc(Mid(Trim(cDatos1), i, 1))
            Next i
            Return Right("0000000000" & nSuma1, 10)
        End Function

#End Region

#Region " Obtiene la información de compañías locales vinculadas a un determinado hotel "

        ''' <summary>
        ''' Passes the hotel id straight to the data layer with no validation or wrapping, so
        ''' data-layer exceptions reach the caller unchanged.
        ''' </summary>
        Public Shared Function GetLocalHotelCompanies(ByVal HotelId As Integer) As DataTable
            Dim dt As DataTable = Nothing

            dt = DataLayer.CLS_HotelCompanyDAL.GetLocalHotelCompanies(HotelId)

            Return dt
        End Function

#End Region

    End Class
End Namespace
