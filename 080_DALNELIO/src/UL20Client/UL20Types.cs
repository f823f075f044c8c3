// The UL 2.0 data and fault types that UL2Endpoint and DradeTec name, in the shape svcutil gives them.
using System;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Xml.Schema;
using System.Xml.Serialization;

namespace DALNELIO.UL20Client
{
	[GeneratedCode("svcutil", "4.0.30319.33440")]
	[Serializable]
	[DebuggerStepThrough]
	[DesignerCategory("code")]
	[XmlType(Namespace="http://fireflyback.quanelin.com/")]
	public partial class FileSystemNode
	{
		private string ownerMemberIdField;
		private string relativePathField;

		[XmlElement(Form=XmlSchemaForm.Unqualified, Order=0)]
		public string ownerMemberId
		{
			get { return this.ownerMemberIdField; }
			set { this.ownerMemberIdField = value; }
		}

		[XmlElement(Form=XmlSchemaForm.Unqualified, Order=1)]
		public string relativePath
		{
			get { return this.relativePathField; }
			set { this.relativePathField = value; }
		}
	}

	[GeneratedCode("svcutil", "4.0.30319.33440")]
	[Serializable]
	[DebuggerStepThrough]
	[DesignerCategory("code")]
	[XmlType(Namespace="http://fireflyback.quanelin.com/")]
	public partial class FileSystemPrivileges
	{
		private bool computeStatsAllowedField;
		private bool copyFromAllowedField;
		private bool copyToAllowedField;
		private bool createDirectoryAllowedField;
		private bool deleteAllowedField;
		private bool downloadAllowedField;
		private bool existsAllowedField;
		private bool listDirectoryContentsAllowedField;
		private bool moveFromAllowedField;
		private bool moveToAllowedField;
		private bool uploadAllowedField;

		[XmlElement(Form=XmlSchemaForm.Unqualified, Order=0)]
		public bool computeStatsAllowed
		{
			get { return this.computeStatsAllowedField; }
			set { this.computeStatsAllowedField = value; }
		}

		[XmlElement(Form=XmlSchemaForm.Unqualified, Order=1)]
		public bool copyFromAllowed
		{
			get { return this.copyFromAllowedField; }
			set { this.copyFromAllowedField = value; }
		}

		[XmlElement(Form=XmlSchemaForm.Unqualified, Order=2)]
		public bool copyToAllowed
		{
			get { return this.copyToAllowedField; }
			set { this.copyToAllowedField = value; }
		}

		[XmlElement(Form=XmlSchemaForm.Unqualified, Order=3)]
		public bool createDirectoryAllowed
		{
			get { return this.createDirectoryAllowedField; }
			set { this.createDirectoryAllowedField = value; }
		}

		[XmlElement(Form=XmlSchemaForm.Unqualified, Order=4)]
		public bool deleteAllowed
		{
			get { return this.deleteAllowedField; }
			set { this.deleteAllowedField = value; }
		}

		[XmlElement(Form=XmlSchemaForm.Unqualified, Order=5)]
		public bool downloadAllowed
		{
			get { return this.downloadAllowedField; }
			set { this.downloadAllowedField = value; }
		}

		[XmlElement(Form=XmlSchemaForm.Unqualified, Order=6)]
		public bool existsAllowed
		{
			get { return this.existsAllowedField; }
			set { this.existsAllowedField = value; }
		}

		[XmlElement(Form=XmlSchemaForm.Unqualified, Order=7)]
		public bool listDirectoryContentsAllowed
		{
			get { return this.listDirectoryContentsAllowedField; }
			set { this.listDirectoryContentsAllowedField = value; }
		}

		[XmlElement(Form=XmlSchemaForm.Unqualified, Order=8)]
		public bool moveFromAllowed
		{
			get { return this.moveFromAllowedField; }
			set { this.moveFromAllowedField = value; }
		}

		[XmlElement(Form=XmlSchemaForm.Unqualified, Order=9)]
		public bool moveToAllowed
		{
			get { return this.moveToAllowedField; }
			set { this.moveToAllowedField = value; }
		}

		[XmlElement(Form=XmlSchemaForm.Unqualified, Order=10)]
		public bool uploadAllowed
		{
			get { return this.uploadAllowedField; }
			set { this.uploadAllowedField = value; }
		}
	}

	[GeneratedCode("svcutil", "4.0.30319.33440")]
	[Serializable]
	[DebuggerStepThrough]
	[DesignerCategory("code")]
	[XmlType(Namespace="http://fireflyback.quanelin.com/")]
	public partial class DirectoryContents
	{
		private string[] directoriesField;
		private string[] filesField;

		[XmlElement("directories", Form=XmlSchemaForm.Unqualified, IsNullable=true, Order=0)]
		public string[] directories
		{
			get { return this.directoriesField; }
			set { this.directoriesField = value; }
		}

		[XmlElement("files", Form=XmlSchemaForm.Unqualified, IsNullable=true, Order=1)]
		public string[] files
		{
			get { return this.filesField; }
			set { this.filesField = value; }
		}
	}

	[GeneratedCode("svcutil", "4.0.30319.33440")]
	[Serializable]
	[DebuggerStepThrough]
	[DesignerCategory("code")]
	[XmlType(Namespace="http://fireflyback.quanelin.com/")]
	public partial class StorageStats
	{
		private string lastModifiedDateField;
		private string sizeInBytesField;

		[XmlElement(Form=XmlSchemaForm.Unqualified, Order=0)]
		public string lastModifiedDate
		{
			get { return this.lastModifiedDateField; }
			set { this.lastModifiedDateField = value; }
		}

		[XmlElement(Form=XmlSchemaForm.Unqualified, Order=1)]
		public string sizeInBytes
		{
			get { return this.sizeInBytesField; }
			set { this.sizeInBytesField = value; }
		}
	}

	[GeneratedCode("svcutil", "4.0.30319.33440")]
	[Serializable]
	[DebuggerStepThrough]
	[DesignerCategory("code")]
	[XmlType(Namespace="http://fireflyback.quanelin.com/")]
	public partial class UserAccount
	{
		private string firstNameField;
		private string lastNameField;
		private string memberIdField;
		private string userTypeDescriptiveField;
		private string usernameField;

		[XmlElement(Form=XmlSchemaForm.Unqualified, Order=0)]
		public string firstName
		{
			get { return this.firstNameField; }
			set { this.firstNameField = value; }
		}

		[XmlElement(Form=XmlSchemaForm.Unqualified, Order=1)]
		public string lastName
		{
			get { return this.lastNameField; }
			set { this.lastNameField = value; }
		}

		[XmlElement(Form=XmlSchemaForm.Unqualified, Order=2)]
		public string memberId
		{
			get { return this.memberIdField; }
			set { this.memberIdField = value; }
		}

		[XmlElement(Form=XmlSchemaForm.Unqualified, Order=3)]
		public string userTypeDescriptive
		{
			get { return this.userTypeDescriptiveField; }
			set { this.userTypeDescriptiveField = value; }
		}

		[XmlElement(Form=XmlSchemaForm.Unqualified, Order=4)]
		public string username
		{
			get { return this.usernameField; }
			set { this.usernameField = value; }
		}
	}

	[GeneratedCode("svcutil", "4.0.30319.33440")]
	[Serializable]
	[DebuggerStepThrough]
	[DesignerCategory("code")]
	[XmlType(Namespace="http://fireflyback.quanelin.com/")]
	public partial class SharedCollections
	{
		private string[] collectionNamesField;
		private string memberIdField;

		[XmlElement("collectionNames", Form=XmlSchemaForm.Unqualified, IsNullable=true, Order=0)]
		public string[] collectionNames
		{
			get { return this.collectionNamesField; }
			set { this.collectionNamesField = value; }
		}

		[XmlElement(Form=XmlSchemaForm.Unqualified, Order=1)]
		public string memberId
		{
			get { return this.memberIdField; }
			set { this.memberIdField = value; }
		}
	}

	[GeneratedCode("svcutil", "4.0.30319.33440")]
	[Serializable]
	[DebuggerStepThrough]
	[DesignerCategory("code")]
	[XmlType(Namespace="http://fireflyback.quanelin.com/")]
	public partial class VisibleLibraries
	{
		private UserAccount[] managedAccountsField;
		private UserAccount[] parentAccountsField;
		private SharedCollections sharedCollectionsField;
		private UserAccount userAccountField;

		[XmlElement("managedAccounts", Form=XmlSchemaForm.Unqualified, IsNullable=true, Order=0)]
		public UserAccount[] managedAccounts
		{
			get { return this.managedAccountsField; }
			set { this.managedAccountsField = value; }
		}

		[XmlElement("parentAccounts", Form=XmlSchemaForm.Unqualified, IsNullable=true, Order=1)]
		public UserAccount[] parentAccounts
		{
			get { return this.parentAccountsField; }
			set { this.parentAccountsField = value; }
		}

		[XmlElement(Form=XmlSchemaForm.Unqualified, Order=2)]
		public SharedCollections sharedCollections
		{
			get { return this.sharedCollectionsField; }
			set { this.sharedCollectionsField = value; }
		}

		[XmlElement(Form=XmlSchemaForm.Unqualified, Order=3)]
		public UserAccount userAccount
		{
			get { return this.userAccountField; }
			set { this.userAccountField = value; }
		}
	}

	[GeneratedCode("svcutil", "4.0.30319.33440")]
	[Serializable]
	[DebuggerStepThrough]
	[DesignerCategory("code")]
	[XmlType(Namespace="http://fireflyback.quanelin.com/")]
	public partial class GoogleDriveFolder
	{
		private string idField;
		private string titleField;

		[XmlElement(Form=XmlSchemaForm.Unqualified, Order=0)]
		public string id
		{
			get { return this.idField; }
			set { this.idField = value; }
		}

		[XmlElement(Form=XmlSchemaForm.Unqualified, Order=1)]
		public string title
		{
			get { return this.titleField; }
			set { this.titleField = value; }
		}
	}

	[GeneratedCode("svcutil", "4.0.30319.33440")]
	[Serializable]
	[DebuggerStepThrough]
	[DesignerCategory("code")]
	[XmlType(Namespace="http://fireflyback.quanelin.com/")]
	public partial class UlFileGuid
	{
		private string ownerMemberIdField;
		private string relativePathField;
		private string ulGuidField;

		[XmlElement(Form=XmlSchemaForm.Unqualified, Order=0)]
		public string ownerMemberId
		{
			get { return this.ownerMemberIdField; }
			set { this.ownerMemberIdField = value; }
		}

		[XmlElement(Form=XmlSchemaForm.Unqualified, Order=1)]
		public string relativePath
		{
			get { return this.relativePathField; }
			set { this.relativePathField = value; }
		}

		[XmlElement(Form=XmlSchemaForm.Unqualified, Order=2)]
		public string ulGuid
		{
			get { return this.ulGuidField; }
			set { this.ulGuidField = value; }
		}
	}

	[GeneratedCode("svcutil", "4.0.30319.33440")]
	[Serializable]
	[DebuggerStepThrough]
	[DesignerCategory("code")]
	[XmlType(Namespace="http://fireflyback.quanelin.com/")]
	public partial class OperationNotPermitted
	{
		private string messageField;

		[XmlElement(Form=XmlSchemaForm.Unqualified, Order=0)]
		public string message
		{
			get { return this.messageField; }
			set { this.messageField = value; }
		}
	}

	[GeneratedCode("svcutil", "4.0.30319.33440")]
	[Serializable]
	[DebuggerStepThrough]
	[DesignerCategory("code")]
	[XmlType(Namespace="http://fireflyback.quanelin.com/")]
	public partial class FileSystemProblem
	{
		private string messageField;

		[XmlElement(Form=XmlSchemaForm.Unqualified, Order=0)]
		public string message
		{
			get { return this.messageField; }
			set { this.messageField = value; }
		}
	}

	[GeneratedCode("svcutil", "4.0.30319.33440")]
	[Serializable]
	[DebuggerStepThrough]
	[DesignerCategory("code")]
	[XmlType(Namespace="http://fireflyback.quanelin.com/")]
	public partial class UlGuidProblem
	{
		private string messageField;

		[XmlElement(Form=XmlSchemaForm.Unqualified, Order=0)]
		public string message
		{
			get { return this.messageField; }
			set { this.messageField = value; }
		}
	}
}
