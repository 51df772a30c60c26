' Rest of the WCF proxy of Reference.vb: the service contract and its client (only the operation the code
' calls). The endpoint is the client endpoint of contract ZalrevikService.IService in the program's settings.
Namespace ZalrevikService

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="ZalrevikService.IService")>  _
    Public Interface IService

        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService/GetZalrevikConnectionInfo", ReplyAction:="http://tempuri.org/IService/GetZalrevikConnectionInfoResponse")>  _
        Function GetZalrevikConnectionInfo() As ConnectionInfo
    End Interface

    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Partial Public Class ServiceClient
        Inherits System.ServiceModel.ClientBase(Of IService)
        Implements IService

        Public Sub New()
            MyBase.New
        End Sub

        Public Function GetZalrevikConnectionInfo() As ConnectionInfo Implements IService.GetZalrevikConnectionInfo
            Return MyBase.Channel.GetZalrevikConnectionInfo
        End Function
    End Class
End Namespace
