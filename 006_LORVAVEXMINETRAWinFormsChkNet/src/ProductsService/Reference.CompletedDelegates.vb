' Rest of the proxy of Reference.vb: the completion delegates of its operations.
Namespace ProductsService

    ''' <summary>
    ''' Signature of the handler a caller attaches to the completion event of the asynchronous
    ''' HelloWorld call; e carries that call's outcome, typed for this operation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub HelloWorldCompletedEventHandler(ByVal sender As Object, ByVal e As HelloWorldCompletedEventArgs)

    ''' <summary>
    ''' The same pattern for GetProductos: each operation has its own handler type, so e is always
    ''' typed to that operation's event arguments.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub GetProductosCompletedEventHandler(ByVal sender As Object, ByVal e As GetProductosCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub GetLastProductsCompletedEventHandler(ByVal sender As Object, ByVal e As GetLastProductsCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub GetInstalacionCompletedEventHandler(ByVal sender As Object, ByVal e As GetInstalacionCompletedEventArgs)

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.3062.0")>  _
    Public Delegate Sub GetHistorialVersionesCompletedEventHandler(ByVal sender As Object, ByVal e As GetHistorialVersionesCompletedEventArgs)

End Namespace
