Namespace Common

    ''' <summary>
    ''' The external process assemblies (DLLs of the processes a button runs) already loaded in this
    ''' session. CLS_Process looks a DLL up here by file name before loading it, so each one is
    ''' loaded once.
    ''' </summary>
    Public Module ModAssemblies
        Public ReadOnly Property ExternalAssemblies As New List(Of PROCNASA.BusinessLayer.CLS_AssemblyManager)
    End Module
End Namespace
