/*
 * Holds one HTTP header as a name and value pair through read-write properties.
 */
namespace ZensaLin
{
    /// <summary>
    /// Summary description for HTTPheaders.
    /// </summary>
    public class HTTPheaders
    {
        /// <summary>
        /// Both fields stay null until set; setters accept null, empty or repeated names unchanged.
        /// </summary>
        protected string pName;
        protected string pValue;

        public string Name
        {
            set
            {
                pName = value;
            }
            get
            {
                return pName;
            }
        }
        public string Value
        {
            set
            {
                pValue = value;
            }
            get
            {
                return pValue;
            }
        }
    }
}
