' Stand-in for the host engine's ElnetoInterfaceEngine library: the interface through which a host
' program drives a module's settings page. Only the members UC1 implements.
Namespace ElnetoInterfaceEngine

    Public Interface IModulePropAPI
        Sub SetHost(ByRef theHost As Object)
        ReadOnly Property Dirty() As Boolean
        WriteOnly Property Enabled() As Boolean
        Sub ResetHotHelp()
        Sub Apply()
        Sub LoadValues()
        Function SendPropMessage(ByRef theMessage As String, Optional ByRef theData As String = "") As String
    End Interface

End Namespace
