' Enums of LORVATRO.UI that the editor controls and their callers share, written from the callers.
' In enmTabType and enmContentCustomFormat the other spellings the callers use are aliases.

''' <summary>
''' Kind of text in an editor tab, set by DetectSourceInfo. The names are the file extensions
''' (Save1 and the save dialogs use ToString as the extension), so this enum has no aliases: with
''' two names for one value ToString may give either.
''' </summary>
Public Enum enmContentType
    xml
    json
    txt
    html
    wsdl
    xsd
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
