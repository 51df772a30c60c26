''' <summary>
''' The kind of signer that opens the signing-cycle digitizer (xEBD500010.TipoFirma): the
''' Elaborador and the Administrador may only see and open the files, a Revisor may delete them
''' only with Nivel 1. The code names these kinds but never their numbers, so they are listed in the
''' order the form names them and numbered from 1, as the TipoFirma values that xEBC560013 hands on
''' (0 stays the value of a form opened without one).
''' </summary>
Public Enum TipoDigitalizadoFirma As Integer
    Elaborador = 1
    Administrador = 2
    Revisor = 3
End Enum
