/*
 * Builds, as plain strings, the two documents that describe one SOAP operation: a document-literal
 * WSDL and the XSD schema it imports. The WSDL refers to the payload types exc:Name and
 * exc:NameResponse in a namespace ending in Name.datatypes. The XSD method writes exactly that
 * target namespace and renames its payload types to those two names, so both methods must be
 * called with the same operation name. The XSD method passes the request and response samples to
 * CreateWSDL.CreateElements with one shared list of myWSDLComplexType entries, then fixes up the
 * result with string replacements.
 */
using System;
using System.Collections;

namespace TelreDor
{
	/// <summary>
	/// Summary description for T_Mobile.
	/// </summary>
	public class T_Mobile
	{
		public T_Mobile()
		{

		}
		//Pattern WSDL for TMOBILE
		public string T_Mobile_WSDLPattern(string OperationName)
			{
				// The operation name is inserted unescaped into namespaces, element names and
				// attribute values, so it must already be a valid XML name. For example, GetX
				// yields the wrapper elements GetX and GetXResponse, the messages GetX and
				// GetXOutput, the port type GetXPort, the binding GetXBinding, the service GetX
				// and the soapAction GetX.
				string Result="<?xml version=\"1.0\" encoding=\"utf-8\"?>";
				Result=Result+"<wsdl:definitions xmlns:tns=\"http://system.tmobile.example/services/sap/classic/"+OperationName+"\" xmlns:wsdl=\"http://schemas.xmlsoap.org/wsdl/\" xmlns:xsd=\"http://www.w3.org/2001/XMLSchema\" xmlns:soap=\"http://schemas.xmlsoap.org/wsdl/soap/\" xmlns:http=\"http://schemas.xmlsoap.org/wsdl/http/\" xmlns:ns=\"http://messaging.ei.tmobile.example/datatypes\" xmlns:ns1=\"http://system.tmobile.example/services/sap/classic/"+OperationName+"\" xmlns:ns2=\"http://schemas.xmlsoap.org/soap/encoding/\" targetNamespace=\"http://system.tmobile.example/services/sap/classic/"+OperationName+"\">";
				Result=Result+"<wsdl:types>";
				Result=Result+"<xsd:schema targetNamespace=\"http://system.tmobile.example/services/sap/classic/"+OperationName+"\" xmlns:xsd=\"http://www.w3.org/2001/XMLSchema\" elementFormDefault=\"qualified\" attributeFormDefault=\"qualified\" xmlns=\"http://www.w3.org/2001/XMLSchema\" xmlns:exc=\"http://system.tmobile.example/services/sap/classic/"+OperationName+".datatypes\" xmlns:ei_messaging_datatypes=\"http://messaging.ei.tmobile.example/datatypes\">";
                // The payload types are looked for in a schema file named after the operation plus
                // .xsd, under the namespace the XSD method below declares as its target.
                Result=Result+"<import namespace=\"http://system.tmobile.example/services/sap/classic/"+OperationName+".datatypes\" schemaLocation=\""+OperationName+".xsd\" />";
				Result=Result+"<import namespace=\"http://messaging.ei.tmobile.example/datatypes\" schemaLocation=\"ei.messaging.datatypes.xsd\" />";
				Result=Result+"<element name=\"TechnicalExceptionElement\" type=\"ei_messaging_datatypes:SOABPException\" />";
				Result=Result+"<element name=\""+OperationName+"\">";
				Result=Result+"<complexType>";
				Result=Result+"<sequence>";
				// The request and response wrappers have the same two children: the messaging
				// context from the imported datatypes schema, then the operation payload as data.
				Result=Result+"<element name=\"eiMessageContext\" type=\"ei_messaging_datatypes:EIMessageContext2\" />";
                Result=Result+"<element name=\"data\" type=\"exc:"+OperationName+"\" />";				
                Result=Result+"</sequence>";
				Result=Result+"</complexType>";
				Result=Result+"</element>";
				Result=Result+"<element name=\""+OperationName+"Response\">";
				Result=Result+"<complexType>";
				Result=Result+"<sequence>";
                Result=Result+"<element name=\"eiMessageContext\" type=\"ei_messaging_datatypes:EIMessageContext2\" />";
                Result=Result+"<element name=\"data\" type=\"exc:"+OperationName+"Response\" />";				 
                Result=Result+"</sequence>";
				Result=Result+"</complexType>";
				Result=Result+"</element>";
				Result=Result+"</xsd:schema>";
				Result=Result+"</wsdl:types>";
				Result=Result+"<wsdl:message name=\"TechnicalExceptionMessage\">";
				Result=Result+"<wsdl:part name=\"parameters\" element=\"tns:TechnicalExceptionElement\" />";
				Result=Result+"</wsdl:message>";
                Result=Result+"<wsdl:message name=\""+OperationName+"\">";
                Result=Result+"<wsdl:part name=\"parameters\" element=\"tns:"+OperationName+"\" />";				
                Result=Result+"</wsdl:message>";
				
                // The output message takes the Output suffix while its part points at the Response
                // element, and the portType refers to it by the Output name.
                Result=Result+"<wsdl:message name=\""+OperationName+"Output\">";
                Result=Result+"<wsdl:part name=\"parameter\" element=\"tns:"+OperationName+"Response\" />";				
                Result=Result+"</wsdl:message>";

				Result=Result+"<wsdl:portType name=\""+OperationName+"Port\">";
				Result=Result+"<wsdl:operation name=\""+OperationName+"\">";
				Result=Result+"<wsdl:input message=\"tns:"+OperationName+"\" />";				
                Result=Result+"<wsdl:output message=\"tns:"+OperationName+"Output\" />";
				// The fault name must be identical here and in the binding below, because WSDL
				// matches binding faults to port type faults by name.
				Result=Result+"<wsdl:fault name=\"TechnicalExceptionFault\" message=\"tns:TechnicalExceptionMessage\" />";
				Result=Result+"</wsdl:operation>";
				Result=Result+"</wsdl:portType>";
				Result=Result+"<wsdl:binding name=\""+OperationName+"Binding\" type=\"tns:"+OperationName+"Port\">";
				Result=Result+"<soap:binding style=\"document\" transport=\"http://schemas.xmlsoap.org/soap/http\" />";
				Result=Result+"<wsdl:operation name=\""+OperationName+"\">";
				Result=Result+"<soap:operation soapAction=\""+OperationName+"\" style=\"document\" />";
				Result=Result+"<wsdl:input>";
				Result=Result+"<soap:body use=\"literal\" />";
				Result=Result+"</wsdl:input>";
				Result=Result+"<wsdl:output>";
				Result=Result+"<soap:body use=\"literal\" />";
				Result=Result+"</wsdl:output>";
				Result=Result+"<wsdl:fault name=\"TechnicalExceptionFault\">";
				Result=Result+"<soap:fault name=\"TechnicalExceptionFault\" use=\"literal\" />";
				Result=Result+"</wsdl:fault>";
				Result=Result+"</wsdl:operation>";
				Result=Result+"</wsdl:binding>";
				Result=Result+"<wsdl:service name=\""+OperationName+"\">";
				Result=Result+"<wsdl:port name=\""+OperationName+"Port\" binding=\"tns:"+OperationName+"Binding\">";
				// The endpoint address is the same for every operation; only the service and port
				// names change with the operation name.
				Result=Result+"<soap:address location=\"http://sapserver.tmobile.example/lorvatro1soa/xmlhandler/SAPFM\" />";
				Result=Result+"</wsdl:port>";
				Result=Result+"</wsdl:service>";
				Result=Result+"</wsdl:definitions>";

                Result = Result.Replace("maxOccurs=\"*\"", "maxOccurs=\"unbounded\"");
                return Result;
			}


        //XSD T-Mobile function
        public string T_Mobile_XSD(string OperationName, string Request, string Response)
        {
            string Result = "";
            ArrayList IgnoreList = new ArrayList();
            ArrayList ComplexMembers = new ArrayList();
            // A new CreateWSDL is created on each call, so the OperationName set on it does not
            // carry over to another operation.
            CreateWSDL CreateGenericWSDL = new CreateWSDL();
            
            try
            {
                // eiMessageContext is the only name put in the ignore list, because the WSDL
                // wrapper declares it itself, next to data.
                IgnoreList.Add("eiMessageContext");
                CreateGenericWSDL.OperationName = OperationName;
                Result = Result + "<s:schema xmlns=\"http://www.w3.org/2001/XMLSchema\" xmlns:tns=\"http://system.tmobile.example/services/sap/classic/" + OperationName + ".datatypes\" xmlns:s=\"http://www.w3.org/2001/XMLSchema\" xmlns:ei_messaging_datatypes=\"http://messaging.ei.tmobile.example/datatypes\" targetNamespace=\"http://system.tmobile.example/services/sap/classic/" + OperationName + ".datatypes\" elementFormDefault=\"qualified\">";
                // The request is handled before the response, with the same ComplexMembers list
                // passed by ref, so entries gathered from the request are still in the list while
                // the response is processed.
                Result = Result + CreateGenericWSDL.CreateElements(Request, true, ref ComplexMembers, IgnoreList, false, false);
                Result = Result + CreateGenericWSDL.CreateElements(Response, false, ref ComplexMembers, IgnoreList, false, false);

                bool exists = false;
                for (int i = 0; i <= ComplexMembers.Count-1; i++)
                {
                    myWSDLComplexType tempComplex = (myWSDLComplexType)ComplexMembers[i];
                    if (tempComplex.Name == "Responsedata")
                    {
                        exists = true;
                        
                    }
           
                }

                // If no gathered entry is named Responsedata, a default Name plus Response type is
                // appended, with an EXPORT child of type tns:EXPORT and with CHANGING and TABLES
                // as strings, so the WSDL reference exc:NameResponse still resolves.
                if (exists == false)
                {
                    Result = Result + "<s:complexType name=\"" + OperationName + "Response\">";
                    Result = Result + " <s:sequence>";
                    Result = Result + " <s:element minOccurs=\"0\" maxOccurs=\"1\" name=\"EXPORT\" type=\"tns:EXPORT\" />";
                    Result = Result + " <s:element minOccurs=\"0\" maxOccurs=\"1\" name=\"CHANGING\" type=\"s:string\" />";
                    Result = Result + " <s:element minOccurs=\"0\" maxOccurs=\"1\" name=\"TABLES\" type=\"s:string\" />";
                    Result = Result + " </s:sequence>";
                    Result = Result + "</s:complexType>";
                }

                Result = Result + " </s:schema>";
                Result = CreateGenericWSDL.DeleteElement(Result, OperationName);
                Result = CreateGenericWSDL.DeleteElement(Result, OperationName + "Response");
                // The renames expect the request payload type to be named data and the response
                // payload type Responsedata. For GetX they become GetX and GetXResponse, the names
                // the WSDL uses, and a type with any other name is left unchanged.
                Result = Result.Replace("<s:complexType name=\"data\">", "<s:complexType name=\"" + OperationName + "\">");
                Result = Result.Replace("<s:complexType name=\"Responsedata\">", "<s:complexType name=\"" + OperationName + "Response\">");

                // myWSDLComplexType copies MAXOCCURS values verbatim, and XSD accepts only a
                // non-negative integer or unbounded there, so a * is rewritten here.
                Result = Result.Replace("maxOccurs=\"*\"", "maxOccurs=\"unbounded\"");
            }  
            catch(System.Exception ex)
            {
                // Failures are returned as text starting with CreateTypes-> rather than thrown, so
                // callers must check for that prefix before using the result as a schema.
                return "CreateTypes->"+ex.Message;
            }
            return Result;
        }
	}
}
