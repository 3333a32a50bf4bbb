/*
 * Holds process-wide state as static properties, each a plain get/set over a private static field,
 * so every part of the program reads and writes one shared copy of the request and response text,
 * endpoint and operation details, the resulting WSDL and two flags. Values persist until
 * overwritten, and nothing resets them as a group.
 */
using System;

namespace TelreDor
{
    public class SharedVariables
    {
        /// <summary>
        /// Starts as an empty string, so Request returns "" rather than null until something else
        /// is assigned; the ResultWSDL getter also rewrites this field.
        /// </summary>
        private static string pRequest = "";
        public static bool RemoveElements
        {
            get
            {
                return pRemoveElements;
            }
            set
            {
                pRemoveElements = value;
            }
        }
        public static string Request
        {
            get
            {
                return pRequest;
            }
            set
            {
                pRequest = value;
            }
        }
        private static string pResponse = "";

        public static string Response
        {
            get
            {
                return pResponse;
            }
            set
            {
                pResponse = value;
            }
        }
        private static string pAction = "";

        public static string Action
        {
            get
            {
                return pAction;
            }
            set
            {
                pAction = value;
            }
        }
        private static string pURL = "";

        public static string URL
        {
            get
            {
                return pURL;
            }
            set
            {
                pURL = value;
            }
        }

        private static string pSoapAction = "";
        public static string SoapAction
        {
            get
            {
                return pSoapAction;

            }
            set
            {
                pSoapAction = value;
            }
        }

        /// <summary>
        /// Unlike the other string fields, these two have no initializer, so OperationName and
        /// OperationNamespace return null until set.
        /// </summary>
        private static string pOperationNamespace;
        private static string pOperation;
        public static string OperationName
        {
            get
            {
                return pOperation;
            }
            set
            {
                pOperation = value;
            }
        }
        public static string OperationNamespace
        {
            get
            {
                return pOperationNamespace;
            }
            set
            {
                pOperationNamespace = value;
            }
        }
        private static string pResultWSDL = "";
        public static string ResultWSDL
        {
            get
            {
                // Reading ResultWSDL also removes every empty tns declaration, xmlns:tns="", from
                // the stored Request text, while the WSDL value itself comes back unchanged; for
                // example a Request of <a xmlns:tns=""/> becomes <a />.
                pRequest = pRequest.Replace("xmlns:tns=\"\"", "");
                return pResultWSDL;
            }
            set
            {
                pResultWSDL = value;
            }
        }
        private static bool pCanceled = false;
        public static bool Canceled
        {
            get
            {
                return pCanceled;
            }
            set
            {
                pCanceled = value;
            }
        }
        /// <summary>
        /// Backs RemoveElements, which therefore reads true until it is set otherwise.
        /// </summary>
        private static bool pRemoveElements = true;
    }
}
