' Declares a WCF service contract for a citizen-lookup service with three request/response
' operations. Each operation takes one message object and returns one message object. Messages are
' serialized with XmlSerializer, and SOAP faults are allowed.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml.Serialization

Namespace WSConsultaCiudadano
    
    ''' <summary>
    ''' The ConfigurationName is the key that client endpoint configuration must use to bind this
    ''' contract.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://www.registrocivil.gob.ec", ConfigurationName:="WSConsultaCiudadano.ConsultaCiudadano")>  _
    Public Interface ConsultaCiudadano
        
        ''' <summary>
        ''' ReplyAction "*" accepts a reply carrying any action header. The result element is named
        ''' "return" on the wire regardless of the .NET return name.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.registrocivil.gob.ec/BusquedaPorNuiIndividual", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function BusquedaPorNuiIndividual(ByVal request As LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.BusquedaPorNuiIndividual) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.BusquedaPorNuiIndividualResponse
        
        ''' <summary>
        ''' This uses the same serializer and fault settings as the individual lookup. Only the
        ''' action and message types differ.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.registrocivil.gob.ec/BusquedaPorNui", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function BusquedaPorNui(ByVal request As LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.BusquedaPorNui) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.BusquedaPorNuiResponse
        
        ''' <summary>
        ''' This lookup is by name rather than by number, and its wiring matches the other two
        ''' operations.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.registrocivil.gob.ec/BusquedaPorNombre", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function BusquedaPorNombre(ByVal request As LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.BusquedaPorNombre) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> LORVAVEX.MINETRA.xBook.WSConsultaCiudadano.BusquedaPorNombreResponse
    End Interface
    
End Namespace
