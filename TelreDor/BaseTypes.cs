using System;

namespace TelreDor
{
    /// <summary>
    /// Distinguishes a request message from a response message.
    /// </summary>
    public enum eMessageType { request, response }

    /// <summary>The enumeration for Type object </summary>
    public enum eType { Microsoft, SAP, Unknown }

    public enum enmAccess { web, desktop }

    public enum enmType { parameters, variables }

}
