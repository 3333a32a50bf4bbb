''' <summary>
''' The protocol a GET goes out with. GetFunction only declares one and hands it to ProtocolThread
''' in the data slot, which BeginProcessingGET does not read; an enum needs one member.
''' </summary>
Public Enum XMLModuleProtocol
    HTTP = 0
End Enum
