Namespace Classes
    Public Class CLS_Encryption

#Region "Encriptado de Datos"

        ''' <summary>
        ''' Encripta un string de datos
        ''' </summary>
        ''' <param name="Datos">String con los datos a encriptar.</param>
        ''' <returns>String.</returns>
        ''' <remarks>Los datos encriptados se pueden desencriptar solo con la misma clase.</remarks>
        Public Shared Function Encrypt(Datos As String) As String
            Dim r As String = ""

            'Encriptado estándar con Rijndael
            r = CLS_RIJNDAEL.Encrypt(Datos,
                    "PASSPHRASE_PLACEHOLDER",
                    "SALT_PLACEHOLDER",
                    "SHA1",
                    2,
                    "IV16_PLACEHOLDER",
                    256)

            Return r

        End Function

#End Region

    End Class
End Namespace
