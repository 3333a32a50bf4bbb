/*
 * Holds one HTTP header as a name and value pair for HTTP's header lists.
 */
namespace XMLProtocolModuleSSL
{
	public class HTTPheaders
	{
		protected string pName;
		protected string pValue;


		public string Name
		{  
			get { return (pName); }  
			set { pName = value; }  
		}

		public string Value
		{  
			get { return (pValue); }  
			set { pValue = value; }  
		}
	}
}
