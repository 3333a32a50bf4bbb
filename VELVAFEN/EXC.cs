/*
 * Sends requests to a SAP-style endpoint through the ZensaLin HTTP helper, each carrying the same
 * three headers: sap-client, sap-language and soapAction. GenerateRequestEXCFM wraps a filter
 * pattern in a SOAP envelope for a function-list operation and POSTs it. It returns the response
 * text unchanged. GenerateRequestEXCFMSimple sends a GET with no body and passes the response
 * through EPOJSON.Utilities.RemoveValues before returning it. Both methods build their header
 * list, then make one HTTP call and return its string.
 */
using System.Collections;
using System.Windows.Forms;
using ZensaLin;

namespace VELVAFEN
{
    class EXC
    {
        public string GenerateRequestEXCFM(string Pattern, string URI, string UserName, string Password, int Timeout, string Certificate,string sapClient, string sapLanguage, string soapAction)
        {
            // Generate SOAP envelope
            System.Collections.ArrayList aHeaderResponse = new ArrayList();
            // Only aHeaderSource receives the SAP headers. aHeaderResponse is passed to the call
            // empty.
            System.Collections.ArrayList aHeaderSource = new ArrayList();

            // A fresh HTTPheaders object is created for each header so the list holds three
            // separate entries; reusing one instance would leave three references to the last name
            // and value.
            ZensaLin.HTTPheaders HTTPh = new ZensaLin.HTTPheaders();
            HTTPh.Name = "sap-client";
            HTTPh.Value = sapClient;
            aHeaderSource.Add(HTTPh);

            HTTPh = new ZensaLin.HTTPheaders();
            HTTPh.Name = "sap-language";
            HTTPh.Value = sapLanguage;
            aHeaderSource.Add(HTTPh);

            HTTPh = new ZensaLin.HTTPheaders();
            HTTPh.Name = "soapAction";
            HTTPh.Value = soapAction;
            aHeaderSource.Add(HTTPh);


            string SOAP = "<?xml version='1.0' encoding='utf-8'?>";
            SOAP +="<soap:Envelope xmlns:soap='http://schemas.xmlsoap.org/soap/envelope/'>";
            SOAP +="<soap:Body>";

            SOAP += "<_-LORVATRO1_-GFMC_FUNCTION_LIST xmlns='http://www.sapvendor.example/gfmc/_-LORVATRO1_-GFMC_FUNCTION_LIST'>";
            SOAP +="<IMPORT xmlns='http://www.sapvendor.example/gfmc/_-LORVATRO1_-GFMC_FUNCTION_LIST'>";
            // Pattern becomes the text of I_FILTER exactly as given, so an empty string sends an
            // empty filter element; the LENGTH attribute is only declared in the markup and is not
            // checked here.
            SOAP += "<I_FILTER LENGTH='30' MAXOCCURS='1' MINOCCURS='0' TYPE='CHAR'>" + Pattern + "</I_FILTER>";
            SOAP +="</IMPORT>";
            // CHANGING and TABLES are sent as empty elements, so IMPORT carries the only input
            // value.
            SOAP += "<CHANGING xmlns='http://www.sapvendor.example/gfmc/_-LORVATRO1_-GFMC_FUNCTION_LIST'></CHANGING>";
            SOAP += "<TABLES xmlns='http://www.sapvendor.example/gfmc/_-LORVATRO1_-GFMC_FUNCTION_LIST'></TABLES>";
            SOAP += "</_-LORVATRO1_-GFMC_FUNCTION_LIST>";
            
            SOAP += "</soap:Body>";
            SOAP += "</soap:Envelope>";





            // Generate and send HTTP request
            string rError = "";
            // iHTTPStatus and rError are filled in by SendData through ref parameters, starting
            // from 0 and an empty string.
            int iHTTPStatus = 0;
            string rResponse;

            bool bSuccess = true;
            ZensaLin.HTTP HTTPActions = new ZensaLin.HTTP();

            // bSuccess is passed by ref, as are rError and iHTTPStatus; only the returned
            // string reaches the caller.
            rResponse = HTTPActions.SendData(URI, UserName, Password, Timeout, aHeaderResponse, "POST", aHeaderSource, SOAP, ref bSuccess, Certificate, true, false, "", "", "", ref rError, ref iHTTPStatus);
            return rResponse;
        }



        public string GenerateRequestEXCFMSimple(string URI, string UserName, string Password, int Timeout, string Certificate, string sapClient, string sapLanguage, string soapAction)
        {
            // Generate request headers
            ArrayList aHeaderResponse = new ArrayList();
            ArrayList aHeaderSource = new ArrayList();

            HTTPheaders HTTPh = new HTTPheaders();
            HTTPh.Name = "sap-client";
            HTTPh.Value = sapClient;
            aHeaderSource.Add(HTTPh);

            HTTPh = new HTTPheaders();
            HTTPh.Name = "sap-language";
            HTTPh.Value = sapLanguage;
            aHeaderSource.Add(HTTPh);

            HTTPh = new HTTPheaders();
            HTTPh.Name = "soapAction";
            HTTPh.Value = soapAction;
            aHeaderSource.Add(HTTPh);

            string rResponse;

            bool bSuccess = true;
            HTTP HTTPActions = new HTTP();

            // Unlike the POST variant, bSuccess is passed by value here, so any change GetData
            // makes to it is not seen by this method; the body arguments are absent because a GET
            // carries none.
            rResponse = HTTPActions.GetData(URI, UserName, Password, Timeout, aHeaderResponse, "GET", aHeaderSource, bSuccess,
                                              Certificate, false, "", "", "");


            // The raw GET response is filtered by RemoveValues before it is returned, whereas
            // GenerateRequestEXCFM returns its response as received.
            rResponse = EPOJSON.Utilities.RemoveValues(rResponse);
            return rResponse;
        }




    }
}
