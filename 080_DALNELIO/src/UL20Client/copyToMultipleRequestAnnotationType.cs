using System;
using System.CodeDom.Compiler;
using System.ServiceModel;
using System.Xml.Serialization;

namespace DALNELIO.UL20Client
{
	/// <summary>
	/// Enum from method signature: copyToMultiple(String, String[], copyToMultipleRequestAnnotationType, Boolean, Boolean, Boolean, Boolean)
	/// </summary>
	[Serializable]
	[GeneratedCode("svcutil", "4.0.30319.33440")]
	[XmlType(Namespace="http://fireflyback.quanelin.com/")]
	public enum copyToMultipleRequestAnnotationType {

		NOT_SET = 0,

		OWNER = 1,

		LOGGED_IN_USER = 2,

		DESTINATION = 3,
	}
}
