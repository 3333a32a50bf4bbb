using System.Collections;
using System.Windows.Forms;
using ZensaLin;

namespace VELVAFEN
{
    class EXC
    {
        /// <summary>
        /// Builds a SOAP envelope that carries Pattern as the function-list filter, POSTs it with
        /// the client, language and action headers, and returns the response string.
        /// </summary>
        public string GenerateRequestEXCFM(string Pattern, string URI, string UserName, string Password, int Timeout, string Certificate,string sapClient, string sapLanguage, string soapAction)
        {
            // Generate SOAP envelope
            System.Collections.ArrayList ExtraHeaders = new ArrayList();
            // Only ExtraHeaders2 receives the SAP headers. ExtraHeaders is passed to the call
            // empty.
            System.Collections.ArrayList ExtraHeaders2 = new ArrayList();

            ZensaLin.HTTPheaders HTTPh = new ZensaLin.HTTPheaders();
            HTTPh.Name = "sap-client";
            HTTPh.Value = sapClient;
            ExtraHeaders2.Add(HTTPh);

            HTTPh = new ZensaLin.HTTPheaders();
            HTTPh.Name = "sap-language";
            HTTPh.Value = sapLanguage;
            ExtraHeaders2.Add(HTTPh);

            HTTPh = new ZensaLin.HTTPheaders();
            HTTPh.Name = "soapAction";
            HTTPh.Value = soapAction;
            ExtraHeaders2.Add(HTTPh);


            string SOAP = "<?xml version='1.0' encoding='utf-8'?>";
            SOAP +="<soap:Envelope xmlns:soap='http://schemas.xmlsoap.org/soap/envelope/'>";
            SOAP +="<soap:Body>";

            SOAP += "<_-LORVATRO1_-GFMC_FUNCTION_LIST xmlns='http://www.sapvendor.example/gfmc/_-LORVATRO1_-GFMC_FUNCTION_LIST'>";
            SOAP +="<IMPORT xmlns='http://www.sapvendor.example/gfmc/_-LORVATRO1_-GFMC_FUNCTION_LIST'>";
            // The attributes describe the filter as an optional CHAR field of length 30. Pattern
            // is placed as element text.
            SOAP += "<I_FILTER LENGTH='30' MAXOCCURS='1' MINOCCURS='0' TYPE='CHAR'>" + Pattern + "</I_FILTER>";
            SOAP +="</IMPORT>";
            // CHANGING and TABLES are always sent, even when they are empty.
            SOAP += "<CHANGING xmlns='http://www.sapvendor.example/gfmc/_-LORVATRO1_-GFMC_FUNCTION_LIST'></CHANGING>";
            SOAP += "<TABLES xmlns='http://www.sapvendor.example/gfmc/_-LORVATRO1_-GFMC_FUNCTION_LIST'></TABLES>";
            SOAP += "</_-LORVATRO1_-GFMC_FUNCTION_LIST>";
            
            SOAP += "</soap:Body>";
            SOAP += "</soap:Envelope>";





            // Generate and send HTTP request
            string rError = "";
            int iHTTPStatus = 0;
            string rHTTPStatus;

            bool blnGenerate = true;
            ZensaLin.HTTP HTTPActions = new ZensaLin.HTTP();

            // blnGenerate is passed by ref, as are rError and iHTTPStatus; only the returned
            // string reaches the caller.
            rHTTPStatus = HTTPActions.SendData(URI, UserName, Password, Timeout, ExtraHeaders, "POST", ExtraHeaders2, SOAP, ref blnGenerate, Certificate, true, false, "", "", "", ref rError, ref iHTTPStatus);
            return rHTTPStatus;
        }



        /// <summary>
        /// Sends a GET with the same three headers and no body. The response is passed through
        /// RemoveValues before it is returned.
        /// </summary>
        public string GenerateRequestEXCFMSimple(string URI, string UserName, string Password, int Timeout, string Certificate, string sapClient, string sapLanguage, string soapAction)
        {
            // Generate request headers
            ArrayList ExtraHeaders = new ArrayList();
            ArrayList ExtraHeaders2 = new ArrayList();

            HTTPheaders HTTPh = new HTTPheaders();
            HTTPh.Name = "sap-client";
            HTTPh.Value = sapClient;
            ExtraHeaders2.Add(HTTPh);

            HTTPh = new HTTPheaders();
            HTTPh.Name = "sap-language";
            HTTPh.Value = sapLanguage;
            ExtraHeaders2.Add(HTTPh);

            HTTPh = new HTTPheaders();
            HTTPh.Name = "soapAction";
            HTTPh.Value = soapAction;
            ExtraHeaders2.Add(HTTPh);

            string rHTTPStatus;

            bool blnGenerate = true;
            HTTP HTTPActions = new HTTP();

            rHTTPStatus = HTTPActions.GetData(URI, UserName, Password, Timeout, ExtraHeaders, "GET", ExtraHeaders2, blnGenerate,
                                              Certificate, false, "", "", "");


            rHTTPStatus = EPOJSON.Utilities.RemoveValues(rHTTPStatus);
            return rHTTPStatus;
        }




    }
}
