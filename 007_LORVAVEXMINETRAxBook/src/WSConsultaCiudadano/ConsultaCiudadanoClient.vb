' Calls the civil registry's citizen lookup over SOAP through WCF. Each request message carries
' the institution code, agency code, user and password, followed by the search key. Each response
' wraps either one ciudadano or, for the name search, an array of them. ConsultaCiudadanoClient
' sends these messages over its channel: the three ConsultaCiudadano_ methods forward a ready-made
' message unchanged, while BusquedaPorNui builds the message from plain strings and returns just
' the citizen. The message classes must keep their wrapper names, namespace and element order,
' because those decide the XML the service receives.
Imports System
Imports System.Xml.Serialization

Namespace WSConsultaCiudadano

    ' The client and message contracts of the service reference WSConsultaCiudadano (contract
    ' ConsultaCiudadano.vb), which the generated Reference.vb lacked. The address is read from the
    ' setting WSConsultaCiudadano_Address (My\Settings.Designer.vb).

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.registrocivil.gob.ec")>
    Partial Public Class ciudadano
        ''' <summary>
        ''' Every member is a string, the birth date included, so callers parse or compare the
        ''' values themselves.
        ''' </summary>
        Public Property CodigoError As String
        Public Property Nombre As String
        Public Property FechaNacimiento As String
        Public Property Sexo As String
        Public Property Calle As String
        Public Property NumeroCasa As String
        Public Property Domicilio As String
        Public Property Instruccion As String
        Public Property LugarNacimiento As String
        Public Property EstadoCivil As String
        Public Property Profesion As String
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="BusquedaPorNuiIndividual", WrapperNamespace:="http://www.registrocivil.gob.ec", IsWrapped:=True)>
    Partial Public Class BusquedaPorNuiIndividual
        ''' <summary>
        ''' Order fixes each element's place in the wrapped body, from 0 for the institution code to
        ''' 4 for the key; renumbering changes the XML the service reads.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.registrocivil.gob.ec", Order:=0)> Public CodigoInstitucion As String
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.registrocivil.gob.ec", Order:=1)> Public CodigoAgencia As String
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.registrocivil.gob.ec", Order:=2)> Public Usuario As String
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.registrocivil.gob.ec", Order:=3)> Public Contrasenia As String
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.registrocivil.gob.ec", Order:=4)> Public NUI As String
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="BusquedaPorNuiIndividualResponse", WrapperNamespace:="http://www.registrocivil.gob.ec", IsWrapped:=True)>
    Partial Public Class BusquedaPorNuiIndividualResponse
        ''' <summary>
        ''' The brackets let the Visual Basic keyword serve as the member name, so the body element
        ''' is named return.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.registrocivil.gob.ec", Order:=0)> Public [return] As ciudadano
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="BusquedaPorNui", WrapperNamespace:="http://www.registrocivil.gob.ec", IsWrapped:=True)>
    Partial Public Class BusquedaPorNui
        ''' <summary>
        ''' Same five elements as BusquedaPorNuiIndividual; only the wrapper name tells the two
        ''' operations apart on the wire.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.registrocivil.gob.ec", Order:=0)> Public CodigoInstitucion As String
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.registrocivil.gob.ec", Order:=1)> Public CodigoAgencia As String
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.registrocivil.gob.ec", Order:=2)> Public Usuario As String
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.registrocivil.gob.ec", Order:=3)> Public Contrasenia As String
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.registrocivil.gob.ec", Order:=4)> Public NUI As String
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="BusquedaPorNuiResponse", WrapperNamespace:="http://www.registrocivil.gob.ec", IsWrapped:=True)>
    Partial Public Class BusquedaPorNuiResponse
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.registrocivil.gob.ec", Order:=0)> Public [return] As ciudadano
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="BusquedaPorNombre", WrapperNamespace:="http://www.registrocivil.gob.ec", IsWrapped:=True)>
    Partial Public Class BusquedaPorNombre
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.registrocivil.gob.ec", Order:=0)> Public CodigoInstitucion As String
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.registrocivil.gob.ec", Order:=1)> Public CodigoAgencia As String
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.registrocivil.gob.ec", Order:=2)> Public Usuario As String
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.registrocivil.gob.ec", Order:=3)> Public Contrasenia As String
        ''' <summary>
        ''' The name takes the place of NUI as the fifth element.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.registrocivil.gob.ec", Order:=4)> Public Nombre As String
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="BusquedaPorNombreResponse", WrapperNamespace:="http://www.registrocivil.gob.ec", IsWrapped:=True)>
    Partial Public Class BusquedaPorNombreResponse
        ''' <summary>
        ''' An array of ciudadano, unlike the single citizen in the two NUI responses.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.registrocivil.gob.ec", Order:=0)> Public [return] As ciudadano()
    End Class

    Partial Public Class ConsultaCiudadanoClient
        Inherits System.ServiceModel.ClientBase(Of LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.ConsultaCiudadano)
        Implements LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.ConsultaCiudadano

        ''' <summary>
        ''' Uses a plain BasicHttpBinding with its defaults. The address is read whenever a client
        ''' is constructed, so a changed setting reaches only clients created afterwards.
        ''' </summary>
        Public Sub New()
            MyBase.New(New System.ServiceModel.BasicHttpBinding(), New System.ServiceModel.EndpointAddress(My.Settings.WSConsultaCiudadano_Address))
        End Sub

        ''' <summary>
        ''' For a caller that chooses its own binding and address instead of the setting.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub

        ''' <summary>
        ''' Implements the interface member under another name: it hands the message to the channel
        ''' as is and returns the channel's response.
        ''' </summary>
        Function ConsultaCiudadano_BusquedaPorNuiIndividual(ByVal request As LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.BusquedaPorNuiIndividual) As LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.BusquedaPorNuiIndividualResponse Implements LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.ConsultaCiudadano.BusquedaPorNuiIndividual
            Return MyBase.Channel.BusquedaPorNuiIndividual(request)
        End Function

        Function ConsultaCiudadano_BusquedaPorNui(ByVal request As LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.BusquedaPorNui) As LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.BusquedaPorNuiResponse Implements LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.ConsultaCiudadano.BusquedaPorNui
            Return MyBase.Channel.BusquedaPorNui(request)
        End Function

        Function ConsultaCiudadano_BusquedaPorNombre(ByVal request As LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.BusquedaPorNombre) As LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.BusquedaPorNombreResponse Implements LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.ConsultaCiudadano.BusquedaPorNombre
            Return MyBase.Channel.BusquedaPorNombre(request)
        End Function

        ''' <summary>
        ''' Packs the five strings into a BusquedaPorNui message, in the order the message contract
        ''' sends them, and returns the single ciudadano from the response.
        ''' </summary>
        Public Function BusquedaPorNui(ByVal CodigoInstitucion As String, ByVal CodigoAgencia As String, ByVal Usuario As String, ByVal Contrasenia As String, ByVal NUI As String) As LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.ciudadano
            Dim inValue As New LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.BusquedaPorNui()
            inValue.CodigoInstitucion = CodigoInstitucion
            inValue.CodigoAgencia = CodigoAgencia
            inValue.Usuario = Usuario
            inValue.Contrasenia = Contrasenia
            inValue.NUI = NUI
            ' The cast reaches the interface member, which ConsultaCiudadano_BusquedaPorNui
            ' implements. The class's own BusquedaPorNui takes five strings, so calling it on Me
            ' with the message would not match. A fault from the channel surfaces here, since
            ' nothing catches it.
            Return CType(Me, LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.ConsultaCiudadano).BusquedaPorNui(inValue).[return]
        End Function
    End Class

End Namespace
