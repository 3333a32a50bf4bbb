''' <summary>
''' Numbers the nine HTTP request methods from 0 to 8, with POST as zero.
''' </summary>
Public Enum eMethod
    ePOST = 0
    eGET = 1
    ePUT = 2
    eOPTIONS = 3
    eHEAD = 4
    eDELETE = 5
    eTRACE = 6
    eCONNECT = 7
    ePATCH = 8
End Enum
