/*
 * Legacy certificate policy deciding, per web request, whether a server certificate is accepted.
 */
using System.Net;
using System.Security.Cryptography.X509Certificates;

namespace ZensaLin
{
	/// <summary>
	/// Zusammenfassung für TrustAllCertificatePolicy.
	/// </summary>
	public class TrustAllCertificatePolicy : System.Net.ICertificatePolicy 
	{
		public TrustAllCertificatePolicy() {}
		public bool CheckValidationResult(ServicePoint sp,
			X509Certificate cert, WebRequest req, int problem) 
		{
			// Accepts only when the reported problem code is zero.
			return problem == 0;
		}
	}
}
