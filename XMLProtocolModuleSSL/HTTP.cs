/*
 * Sends HTTP and HTTPS requests and returns the response body as a string, appending response
 * headers to a caller-supplied ArrayList as HTTPheaders items. GetData and SendData build an
 * HttpWebRequest by hand: the method is upper-cased, a client certificate is loaded when
 * CertificateFile is non-null, credentials and a timeout in seconds are applied. SendData also
 * maps caller headers onto request properties and writes a UTF-8 body. GetFile and SendFile use
 * WebClient instead, downloading to a path or posting a file. Failures are mostly returned as the
 * exception message in place of the body, with Success set false.
 */
using System;
using System.Net;
using System.IO;
using System.Text;
using System.Security.Cryptography;
using System.Security.Cryptography.X509Certificates;
using System.Collections;
using System.Net.Security;

namespace XMLProtocolModuleSSL
{
	public class HTTP
	{
		/// <summary>
		/// Has the ICertificatePolicy signature: a nonzero error code prints a console warning and
		/// rejects the certificate, while zero accepts it.
		/// </summary>
		public bool CheckValidationResult(ServicePoint sp, X509Certificate certificate, WebRequest request, int error)
		{
			if (error != 0)
			{
				Console.WriteLine("Untrusted server certificate");
			}
			return error == 0;
		}

		/// <summary>
		/// Metodo GET el cual permite capturar una respuesta.
		/// </summary>
		public string GetData(String Url, String UserName, String Password, int TimeOut, ArrayList aHeaderResponse, String Method, ArrayList aHeaderSource, Boolean Success, String CertificateFile)
		{	
			// Certificate handling is chosen only by CertificateFile being non-null; the URL
			// scheme plays no part in it.
			Boolean IsSSL = false;
			if (CertificateFile != null)
				IsSSL = true;

			string sRespuesta = "";
			string url = Url;
			int i = 0;
			HttpWebRequest httpWebRequest; //create http request object request
			// Seconds become milliseconds, e.g. 30 gives 30000; unlike SendData, no default is
			// applied to values below 1.
			TimeOut = TimeOut * 1000;
			// Los headers no se agregan a la peticion

			httpWebRequest = (HttpWebRequest)HttpWebRequest.Create(url);	

			httpWebRequest.Method = Method.ToUpper();
			httpWebRequest.ContentType	="text/xml; charset=utf-8";

			if (IsSSL==true)
			{
				// genera el certificado
				if (CertificateFile == "" || CertificateFile == null)
				{
					Success = false;
					sRespuesta = "Please select a file with the certificate.";
					return sRespuesta;
				}
				// The certificate is read from the file and attached as a client certificate for
				// the TLS handshake; a missing or unreadable file throws out of the method.
				X509Certificate x509=X509Certificate.CreateFromCertFile(CertificateFile);
				String pk = x509.GetPublicKeyString();
				httpWebRequest.ClientCertificates.Add(x509);
			}

			//agrega datos de autenticacion
			httpWebRequest.PreAuthenticate = true;
			// Credentials are set on every request; PreAuthenticate lets later requests to the
			// same URI send the authorization header without waiting for a challenge.
			NetworkCredential MyCredentialCache = new NetworkCredential(UserName, Password);
			httpWebRequest.Credentials = MyCredentialCache;
			httpWebRequest.Timeout = TimeOut;

			HttpWebResponse httpWebResponse;
			try 
			{
				// Any failure here, including an HTTP error status raised as WebException, returns
				// only the exception message; no error body is read, unlike SendData.
				httpWebResponse = (HttpWebResponse) httpWebRequest.GetResponse();    //get response from server
			}
			catch (Exception exc) 
			{
				sRespuesta = exc.Message;
				Success = false;
				return sRespuesta;
			}
			WebHeaderCollection header = new WebHeaderCollection();
			header = httpWebResponse.Headers;

			// Items are appended to the list as given, never cleared first; a null list skips
			// header copying.
			if (aHeaderResponse != null)
			{
				for (i = 0; i <= header.AllKeys.Length - 1; i++)
				{
					string s = "";
					int j = 0;
					// Rebuilds the key one character at a time, so s ends equal to the key, e.g.
					// "Server" grows S, Se, ... Server, and is then used for the lookup.
					for (j = 0; j <= header.AllKeys.GetValue(i).ToString().Length - 1; j++)
					{ 
						s = s + header.AllKeys.GetValue(i).ToString().Substring(j,1);
					}
					HTTPheaders item = new HTTPheaders();
					item.Name = s;
					// A header with several values keeps only the first one.
					item.Value = header.GetValues(s)[0];
					aHeaderResponse.Add(item);
				}
			}
			try 
			{
				StreamReader sr = new StreamReader(httpWebResponse.GetResponseStream());
				sRespuesta = sRespuesta + sr.ReadToEnd();
			} 
			catch (Exception e)
			{
				return e.Message;
			}
			finally
			{
				// Closing in finally frees the connection whether reading succeeded or failed.
				httpWebResponse.Close();
			}
			httpWebResponse = null;
			httpWebRequest = null;
			return sRespuesta;
		}

		/// <summary>
		/// Realiza una peticion al servidor para obtener una respuesta.
		/// </summary>
		public string SendData(String Url, String UserName, String Password, int TimeOut, ArrayList aHeaderResponse, String Method, ArrayList aHeaderSource, String Data, ref Boolean Success, String CertificateFile, Boolean IsText)
		{	
			Boolean IsSSL = false;
			if (CertificateFile != null)
				IsSSL = true;

			string sRespuesta = "";
			string url = Url;
			
			// A timeout below 1 falls back to 10 seconds, which becomes 10000 ms below.
			if (TimeOut < 1)
				TimeOut = 10;

			TimeOut = TimeOut * 1000;

			HttpWebRequest httpWebRequest; //create http request object request
			httpWebRequest = (HttpWebRequest)HttpWebRequest.Create(url);
			httpWebRequest.Method = Method.ToUpper();
			if (IsText==true)
			{
				httpWebRequest.ContentType	="text/xml";
				// The length is the UTF-8 byte count, e.g. "ñ" counts 2; a StreamWriter over a
				// stream writes UTF-8 without a byte-order mark, so the bytes written match this
				// count.
				httpWebRequest.ContentLength = Encoding.UTF8.GetByteCount(Data);
			}
			else
			{
				// Non-text data is labelled multipart/form-data with a binary transfer-encoding
				// header, yet the body is still written as the UTF-8 string.
				httpWebRequest.ContentType	="multipart/form-data";
				httpWebRequest.Headers.Add("Content-Transfer-Encoding", "binary");
				httpWebRequest.ContentLength = Encoding.UTF8.GetByteCount(Data);
			}

			if (IsSSL==true)
			{
				// genera el certificado
				if (CertificateFile == "" || CertificateFile == null)
				{
					Success = false;
					sRespuesta = "Please select a file with the certificate.";
					return sRespuesta;
				}
				X509Certificate x509 = X509Certificate.CreateFromCertFile(CertificateFile);
				String pk = x509.GetPublicKeyString();
				httpWebRequest.ClientCertificates.Add(x509);
			}

			//agrega datos de autenticacion
			httpWebRequest.PreAuthenticate = true;
			NetworkCredential MyCredentialCache = new NetworkCredential(UserName, Password);
			httpWebRequest.Credentials = MyCredentialCache;
			httpWebRequest.Timeout = TimeOut;

			// Each caller header name is trimmed and upper-cased, then matched, with or without
			// hyphen, against HttpWebRequest properties that the framework refuses through
			// Headers.Add; a match sets the property and any other name is added as a raw header.
			// Entries with an empty name or METHOD are skipped.
			if (aHeaderSource!=null)
			{
				// Agrega los headers a la peticion
				for (int i = 0; i <= (aHeaderSource.Count-1); i++) 
				{
					HTTPheaders item = new HTTPheaders();
					item = (HTTPheaders) aHeaderSource[i];

					if (item.Name!="" && item.Name.ToUpper()!= "METHOD")
					{
						string s = item.Name.ToUpper();
						s=s.Trim();

						if (s.ToUpper() == "CONTENTTYPE" || s.ToUpper() == "CONTENT-TYPE")
							httpWebRequest.ContentType = item.Value.Trim();
						else
						{
							if (s.ToUpper() == "USER-AGENT" || s.ToUpper() == "USERAGENT")
								httpWebRequest.UserAgent = item.Value.Trim();
							else
							{
								if (s.ToUpper() == "ACCEPT")
									httpWebRequest.Accept = item.Value.Trim();
								else
								{
									if (s.ToUpper() == "KEEPALIVE" || s.ToUpper() == "KEEP-ALIVE")
										try
										{
											// Conversion failures are rethrown as a plain
											// Exception with the same message, so they leave
											// SendData as exceptions instead of setting Success.
											httpWebRequest.KeepAlive = Convert.ToBoolean(item.Value.Trim());
										}
										catch (Exception exc)
										{
											throw new Exception(exc.Message);
										}
									else
									{
										// AUTHENTICATION-LEVEL and PROTOCOLVERSION are recognised
										// only to be skipped, so they never reach Headers.Add.
										if (s.ToUpper() == "AUTHENTICATION-LEVEL" || s.ToUpper() == "AUTHENTICATIONLEVEL")
											continue;
										else
										{
											if (s.ToUpper() == "EXPECT")
												httpWebRequest.Expect = item.Value.Trim();
											else
											{
												if (s.ToUpper() == "IFMODIFIEDSINCE")
													try
													{
														httpWebRequest.IfModifiedSince = Convert.ToDateTime(item.Value.Trim());
													}
													catch (Exception exc)
													{
														throw new Exception(exc.Message);
													}
												else
												{
													if (s.ToUpper() == "MAXIMUMAUTOMATICREDIRECTIONS")
														try
														{
															// Convert.ToInt16 limits the value to 32767; larger
															// values throw an OverflowException, which is
															// rethrown.
															httpWebRequest.MaximumAutomaticRedirections = Convert.ToInt16(item.Value.Trim());
														}
														catch (Exception exc)
														{
															throw new Exception(exc.Message);
														}
													else
													{
														if (s.ToUpper() == "MAXIMUMRESPONSEHEADERSLENGTH")
															try
															{
																httpWebRequest.MaximumResponseHeadersLength = Convert.ToInt16(item.Value.Trim());
															}
															catch (Exception exc)
															{
																throw new Exception(exc.Message);
															}
														else
														{
															if (s.ToUpper() == "MEDIATYPE")
																httpWebRequest.MediaType = item.Value.Trim();
															else
															{
																if (s.ToUpper() == "PIPELINED")
																	try
																	{
																		httpWebRequest.Pipelined = Convert.ToBoolean(item.Value.Trim());
																	}
																	catch (Exception exc)
																	{
																		throw new Exception(exc.Message);
																	}
																else
																{
																	if (s.ToUpper() == "PREAUTHENTICATE" || s.ToUpper() == "PRE-AUTHENTICATE")
																		try
																		{
																			httpWebRequest.PreAuthenticate = Convert.ToBoolean(item.Value.Trim());
																		}
																		catch (Exception exc)
																		{
																			throw new Exception(exc.Message);
																		}
																	else
																	{
																		if (s.ToUpper() == "PROTOCOLVERSION")
																			continue;
																		else
																		{
																			if (s.ToUpper() == "READWRITETIMEOUT")
																				try
																				{
																					// The value is taken directly in milliseconds,
																					// unlike TimeOut, which is given in seconds.
																					httpWebRequest.ReadWriteTimeout = Convert.ToInt32(item.Value.Trim());
																				}
																				catch (Exception exc)
																				{
																					throw new Exception(exc.Message);
																				}
																			else
																			{
																				if (s.ToUpper() == "TRANSFERENCODING" || s.ToUpper() == "TRANSFER-ENCODING")
																					httpWebRequest.TransferEncoding = item.Value.Trim();
																				else
																				{
																					if (s.ToUpper() == "UNSAFEAUTHENTICATEDCONNECTIONSHARING" || s.ToUpper() == "UNSAFE-AUTHENTICATEDCONNECTIONSHARING")
																						try
																						{
																							// An unparsable value is ignored here, leaving the
																							// property unchanged, unlike the other conversions.
																							httpWebRequest.UnsafeAuthenticatedConnectionSharing = Convert.ToBoolean(item.Value.Trim());
																						}
																						catch
																						{
																						}
																					else
																					{
																						// CONNECTION is recognised but sets nothing, so the
																						// header is dropped.
																						if (s.ToUpper() == "CONNECTION")
																							try
																							{
																							}
																							catch (Exception exc)
																							{
																								throw new Exception(exc.Message);
																							}
																						else
																						{
																							// Any name not matched above, e.g. "X-Id", reaches
																							// Headers.Add with its original casing, trimmed.
																							if (s.ToUpper() == "USEDEFAULTCREDENTIALS" || s.ToUpper() == "USEDEFAULT-CREDENTIALS")
																								try
																								{
																									httpWebRequest.UseDefaultCredentials = Convert.ToBoolean(item.Value.Trim());
																								}
																								catch (Exception exc)
																								{
																									throw new Exception(exc.Message);
																								}
																							else
																								httpWebRequest.Headers.Add(item.Name.Trim(),item.Value.Trim());
																						}
																					}
																				}
																			}
																		}
																	}
																}
															}
														}
													}
												}
											}
										}
									}
								}
							}
						}
						
						continue;
					}
				}
			}
			StreamWriter requestWriter;
			try 
			{
				// Getting the request stream opens the connection, so connection failures are
				// reported here with Success false.
				requestWriter=new StreamWriter(httpWebRequest.GetRequestStream());
			}
			catch(Exception e)
			{
				sRespuesta = e.Message;
				Success = false;
				return sRespuesta;
			}

			// The inner finally closes the writer even after a failed write; the outer catch
			// reports failures raised by Close itself, which flushes the buffered text into the
			// request stream.
			try
			{
				try 
				{
					requestWriter.Write(Data);
				}
				catch(Exception e)
				{
					sRespuesta = e.Message;
					Success = false;
					return sRespuesta;
				}
				finally
				{
					requestWriter.Close();
				}
			}
			catch(Exception e)
			{
				sRespuesta = e.Message;
				Success = false;
				return sRespuesta;
			}
				
			HttpWebResponse httpWebResponse=null;
			try 
			{
				httpWebResponse = (HttpWebResponse) httpWebRequest.GetResponse();    //get response from server
			}
			catch (System.Net.ProtocolViolationException cve)
			{
				sRespuesta = cve.Message;
				Success = false;
				return sRespuesta;
			}
			catch (System.NotSupportedException nse)
			{
				sRespuesta = nse.Message;
				Success = false;
				return sRespuesta;
			}
			catch (System.Net.WebException we)
			{
				try
				{
					// An HTTP error status still carries a response: Success is set true and the
					// message is kept as a prefix of the body read below, e.g. a 500 returns the
					// error message followed by the server's error page. With no response, such as
					// a timeout, only the message is returned.
					httpWebResponse = (HttpWebResponse) we.Response;
					if (httpWebResponse != null) 
					{
						// si hubo un response
						sRespuesta = we.Message;
						Success = true;
					}
					else
					{
						// no hubo response
						Success = false;
						sRespuesta = we.Message;
						return sRespuesta;
					}
				}
				catch(Exception e)
				{
					sRespuesta = e.Message;
					Success = false;
					return sRespuesta;
				}
			}
			WebHeaderCollection header = new WebHeaderCollection();
			header = httpWebResponse.Headers;
			// Response headers are appended to aHeaderResponse, which must be non-null by this
			// point.
			for (int i = 0; i <= header.AllKeys.Length - 1; i++)
			{
				string s = "";
				for (int j = 0; j <= header.AllKeys.GetValue(i).ToString().Length - 1; j++)
					s = s + header.AllKeys.GetValue(i).ToString().Substring(j,1);

				HTTPheaders item = new HTTPheaders();
				item.Name = s;
				item.Value = header.GetValues(s)[0];
				aHeaderResponse.Add(item);
			}
			try 
			{
				StreamReader sr = new StreamReader(httpWebResponse.GetResponseStream());
				sRespuesta = sRespuesta + sr.ReadToEnd();
			} 
			catch(Exception e)
			{
				// A read failure returns only its message and leaves Success as it was.
				sRespuesta = e.Message;
				return sRespuesta;
			}
			finally
			{
				httpWebResponse.Close();
			}
			httpWebResponse = null;
			httpWebRequest = null;
			return sRespuesta;
		}

		/// <summary>
		/// Downloads Url to DownloadFileNameWithPath through WebClient with the given credentials;
		/// TimeOut and CertificateFile take no part. On success it returns null after appending the
		/// response headers, and any exception returns its message.
		/// </summary>
		public string GetFile(String Url, String UserName, String Password, int TimeOut, ArrayList aHeaderResponse, Boolean Success, String CertificateFile, String DownloadFileNameWithPath)
		{
			try
			{
				WebClient Client = new WebClient();
				//agrega datos de autenticacion
				NetworkCredential MyCredentialCache = new NetworkCredential(UserName, Password);
				WebHeaderCollection header = new WebHeaderCollection();
				WebHeaderCollection SourceHeader = new WebHeaderCollection();

				Client.Credentials = MyCredentialCache;

				Client.DownloadFile(Url, DownloadFileNameWithPath);
				
				header = Client.ResponseHeaders;
				// Headers are read by index, keeping the value string Get returns for each key.
				for (int i = 0; i < header.Count; i++)
				{
					HTTPheaders item = new HTTPheaders();
					item.Name = header.GetKey(i);
					item.Value = header.Get(i);
					aHeaderResponse.Add(item);
				}
				string sRespuesta = null;
				Success = true;
				return sRespuesta;
			}
			catch (Exception exc)
			{
				Success = false;
				return exc.Message;
			}
		}

		/// <summary>
		/// Realiza una peticion al servidor para obtener una respuesta.
		/// </summary>
		public string SendFile(String Url, String UserName, String Password, int TimeOut, ArrayList aHeaderResponse, String Method, ArrayList aHeaderSource, String FileName, ref Boolean Success, String CertificateFile)
		{
			try
			{
				WebClient Client = new WebClient();
				//agrega datos de autenticacion
				NetworkCredential MyCredentialCache = new NetworkCredential(UserName, Password);
				WebHeaderCollection header = new WebHeaderCollection();
				WebHeaderCollection SourceHeader = new WebHeaderCollection();
				// The list is cleared and then filled with the headers being sent, so after the
				// upload it holds those followed by the response headers.
				aHeaderResponse.Clear();
				for (int i = 0; i < aHeaderSource.Count; i++) 
				{
					HTTPheaders item = new HTTPheaders();
					item = (HTTPheaders)aHeaderSource[i];
					string Name = item.Name;
					string Value = item.Value;
					aHeaderResponse.Add(item);
					SourceHeader.Add(Name, Value);
				}

				// Replaces the WebClient's headers with the caller's set, built in list order.
				Client.Headers = SourceHeader;
				Client.Credentials = MyCredentialCache;

				// Always posts with UploadFile using "POST", whatever Method holds; the file is
				// sent as a multipart form upload.
				Byte[] bufferOut = Client.UploadFile(Url,"POST",FileName);
				header = Client.ResponseHeaders;
				for (int i = 0; i < header.Count; i++)
				{
					HTTPheaders item = new HTTPheaders();
					item.Name = header.GetKey(i);
					item.Value = header.Get(i);
					aHeaderResponse.Add(item);
				}
				//leer los datos
				string sRespuesta = null;
				// Each byte becomes the character with the same code, so a two-byte UTF-8
				// character yields two characters; the string starts null, so an empty response
				// returns null.
				foreach (byte b in bufferOut)
					sRespuesta = sRespuesta + Convert.ToChar(b);

				Success = true;
				return sRespuesta;
			}
			catch (Exception exc)
			{
				Success = false;
				return exc.Message;
			}

		}
	}

	/// <summary>
	/// Implements ICertificatePolicy with the same rule as HTTP.CheckValidationResult but without
	/// the console warning: a certificate passes only when problem is zero.
	/// </summary>
	public class TrustAllCertificatePolicy : System.Net.ICertificatePolicy 
	{
		public TrustAllCertificatePolicy() 
		{}
		public bool CheckValidationResult(ServicePoint sp
			, X509Certificate cert
			, WebRequest req, int problem)
		{
			return problem == 0;
		}
	}
}
