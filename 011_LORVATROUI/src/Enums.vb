' Enums of LORVATRO.UI that the editor controls and their callers share. Written from the callers:
' each value stands once, and the other spellings the callers use are aliases of it.

''' <summary>
''' Kind of text in an editor tab, set by DetectSourceInfo. The canonical names come first and are
''' the file extensions (Save1 uses ToString as the extension).
''' </summary>
Public Enum enmContentType
    xml
    json
    txt
    html
    wsdl
    xsd
    jsn = json
    eXML = xml
    eJSON = json
    eTEXT = txt
    eHTML = html
    eWSDL = wsdl
    eXSD = xsd
    xContentTypeXML = xml
    xContentTypeJSON = json
    xContentTypeWEBservice = wsdl
    xContentTypeEXC = xsd
End Enum

''' <summary>
''' Which side an editor tab belongs to.
''' </summary>
Public Enum enmTabType
    client
    SendTab
    ReceivedControl
    SEND = SendTab
    SourceControl = SendTab
    RECEIVED = ReceivedControl
    eResponse = ReceivedControl
End Enum

''' <summary>
''' The maker's interface formats that DetectSourceInfo recognises (LORVATRO Connector IF files).
''' </summary>
Public Enum enmContentCustomFormat
    none
    EPOIF
    EPOIFJSON
    LORVATROConnectorResponseIfwsdlExc = EPOIF
    LORVATROConnectorResponseIfjsonExc = EPOIFJSON
End Enum
