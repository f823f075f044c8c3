/*
 * Serializable holder for a success flag, a message and a certificate string, with no behavior of
 * its own.
 */
using System;
using System.Web.Services;

using System.Xml.Serialization;

using System.Net;
using System.Web.Services.Protocols;

namespace IxvaTec
{
	// ======================= SSO Authorization messages ========================

	[Serializable]
	public class LORNETIXSsoAuthorizationMessage
	{
		public bool Success {get; set;}
		public string Message {get; set;}
		public string Certificate {get; set;}
	}
}
