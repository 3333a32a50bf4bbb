''' <summary>
''' The protocol a GET goes out with. GetFunction hands it to ProtocolThread in the data slot,
''' which BeginProcessingGET does not read.
''' </summary>
Public Enum XMLModuleProtocol
    HTTP = 0
    SOAP = 1
    FTP = 2
End Enum
