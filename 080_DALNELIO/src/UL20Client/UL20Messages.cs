// The UL 2.0 request and response message contracts that UL2Endpoint names, in the shape svcutil gives them.
using System;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.ServiceModel;
using System.Xml.Schema;
using System.Xml.Serialization;

namespace DALNELIO.UL20Client
{
	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="copy", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class copyRequest
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string userMemberId;

		[MessageBodyMember(Namespace="", Order=1)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public FileSystemNode fromFileSystemNode;

		[MessageBodyMember(Namespace="", Order=2)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public FileSystemNode toFileSystemNode;

		[MessageBodyMember(Namespace="", Order=3)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public bool overwriteIfExists;

		public copyRequest()
		{
		}

		public copyRequest(string userMemberId, FileSystemNode fromFileSystemNode, FileSystemNode toFileSystemNode, bool overwriteIfExists)
		{
			this.userMemberId = userMemberId;
			this.fromFileSystemNode = fromFileSystemNode;
			this.toFileSystemNode = toFileSystemNode;
			this.overwriteIfExists = overwriteIfExists;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="copyResponse", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class copyResponse
	{
		public copyResponse()
		{
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="delete", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class deleteRequest
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string userMemberId;

		[MessageBodyMember(Namespace="", Order=1)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public FileSystemNode fileSystemNode;

		public deleteRequest()
		{
		}

		public deleteRequest(string userMemberId, FileSystemNode fileSystemNode)
		{
			this.userMemberId = userMemberId;
			this.fileSystemNode = fileSystemNode;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="deleteResponse", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class deleteResponse
	{
		public deleteResponse()
		{
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="exists", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class existsRequest
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string userMemberId;

		[MessageBodyMember(Namespace="", Order=1)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public FileSystemNode fileSystemNode;

		public existsRequest()
		{
		}

		public existsRequest(string userMemberId, FileSystemNode fileSystemNode)
		{
			this.userMemberId = userMemberId;
			this.fileSystemNode = fileSystemNode;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="existsResponse", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class existsResponse
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public bool @return;

		public existsResponse()
		{
		}

		public existsResponse(bool @return)
		{
			this.@return = @return;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="createDirectory", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class createDirectoryRequest
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string userMemberId;

		[MessageBodyMember(Namespace="", Order=1)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public FileSystemNode fileSystemNode;

		public createDirectoryRequest()
		{
		}

		public createDirectoryRequest(string userMemberId, FileSystemNode fileSystemNode)
		{
			this.userMemberId = userMemberId;
			this.fileSystemNode = fileSystemNode;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="createDirectoryResponse", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class createDirectoryResponse
	{
		public createDirectoryResponse()
		{
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="isDirectory", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class isDirectoryRequest
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string userMemberId;

		[MessageBodyMember(Namespace="", Order=1)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public FileSystemNode fileSystemNode;

		public isDirectoryRequest()
		{
		}

		public isDirectoryRequest(string userMemberId, FileSystemNode fileSystemNode)
		{
			this.userMemberId = userMemberId;
			this.fileSystemNode = fileSystemNode;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="isDirectoryResponse", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class isDirectoryResponse
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public bool @return;

		public isDirectoryResponse()
		{
		}

		public isDirectoryResponse(bool @return)
		{
			this.@return = @return;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="isFile", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class isFileRequest
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string userMemberId;

		[MessageBodyMember(Namespace="", Order=1)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public FileSystemNode fileSystemNode;

		public isFileRequest()
		{
		}

		public isFileRequest(string userMemberId, FileSystemNode fileSystemNode)
		{
			this.userMemberId = userMemberId;
			this.fileSystemNode = fileSystemNode;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="isFileResponse", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class isFileResponse
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public bool @return;

		public isFileResponse()
		{
		}

		public isFileResponse(bool @return)
		{
			this.@return = @return;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="isUp", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class isUpRequest
	{
		public isUpRequest()
		{
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="isUpResponse", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class isUpResponse
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public bool @return;

		public isUpResponse()
		{
		}

		public isUpResponse(bool @return)
		{
			this.@return = @return;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="move", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class moveRequest
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string userMemberId;

		[MessageBodyMember(Namespace="", Order=1)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public FileSystemNode fromFileSystemNode;

		[MessageBodyMember(Namespace="", Order=2)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public FileSystemNode toFileSystemNode;

		[MessageBodyMember(Namespace="", Order=3)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public bool overwriteIfExists;

		public moveRequest()
		{
		}

		public moveRequest(string userMemberId, FileSystemNode fromFileSystemNode, FileSystemNode toFileSystemNode, bool overwriteIfExists)
		{
			this.userMemberId = userMemberId;
			this.fromFileSystemNode = fromFileSystemNode;
			this.toFileSystemNode = toFileSystemNode;
			this.overwriteIfExists = overwriteIfExists;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="moveResponse", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class moveResponse
	{
		public moveResponse()
		{
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="absolutePath", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class absolutePathRequest
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string userMemberId;

		[MessageBodyMember(Namespace="", Order=1)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public FileSystemNode fileSystemNode;

		public absolutePathRequest()
		{
		}

		public absolutePathRequest(string userMemberId, FileSystemNode fileSystemNode)
		{
			this.userMemberId = userMemberId;
			this.fileSystemNode = fileSystemNode;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="absolutePathResponse", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class absolutePathResponse
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string @return;

		public absolutePathResponse()
		{
		}

		public absolutePathResponse(string @return)
		{
			this.@return = @return;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="getBatchUploadBaseDirectory", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class getBatchUploadBaseDirectoryRequest
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string userMemberId;

		public getBatchUploadBaseDirectoryRequest()
		{
		}

		public getBatchUploadBaseDirectoryRequest(string userMemberId)
		{
			this.userMemberId = userMemberId;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="getBatchUploadBaseDirectoryResponse", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class getBatchUploadBaseDirectoryResponse
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string @return;

		public getBatchUploadBaseDirectoryResponse()
		{
		}

		public getBatchUploadBaseDirectoryResponse(string @return)
		{
			this.@return = @return;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="getLocalFileUploadBaseDirectory", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class getLocalFileUploadBaseDirectoryRequest
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string userMemberId;

		public getLocalFileUploadBaseDirectoryRequest()
		{
		}

		public getLocalFileUploadBaseDirectoryRequest(string userMemberId)
		{
			this.userMemberId = userMemberId;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="getLocalFileUploadBaseDirectoryResponse", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class getLocalFileUploadBaseDirectoryResponse
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string @return;

		public getLocalFileUploadBaseDirectoryResponse()
		{
		}

		public getLocalFileUploadBaseDirectoryResponse(string @return)
		{
			this.@return = @return;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="getLocalFileUploadPath", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class getLocalFileUploadPathRequest
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string userMemberId;

		public getLocalFileUploadPathRequest()
		{
		}

		public getLocalFileUploadPathRequest(string userMemberId)
		{
			this.userMemberId = userMemberId;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="getLocalFileUploadPathResponse", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class getLocalFileUploadPathResponse
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string @return;

		public getLocalFileUploadPathResponse()
		{
		}

		public getLocalFileUploadPathResponse(string @return)
		{
			this.@return = @return;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="getVisibleLibrariesNewFFShape", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class getVisibleLibrariesNewFFShapeRequest
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string userMemberId;

		public getVisibleLibrariesNewFFShapeRequest()
		{
		}

		public getVisibleLibrariesNewFFShapeRequest(string userMemberId)
		{
			this.userMemberId = userMemberId;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="getVisibleLibrariesNewFFShapeResponse", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class getVisibleLibrariesNewFFShapeResponse
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public VisibleLibraries @return;

		public getVisibleLibrariesNewFFShapeResponse()
		{
		}

		public getVisibleLibrariesNewFFShapeResponse(VisibleLibraries @return)
		{
			this.@return = @return;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="getVisibleLibraries", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class getVisibleLibrariesRequest
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string userMemberId;

		public getVisibleLibrariesRequest()
		{
		}

		public getVisibleLibrariesRequest(string userMemberId)
		{
			this.userMemberId = userMemberId;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="getVisibleLibrariesResponse", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class getVisibleLibrariesResponse
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public VisibleLibraries @return;

		public getVisibleLibrariesResponse()
		{
		}

		public getVisibleLibrariesResponse(VisibleLibraries @return)
		{
			this.@return = @return;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="getFileSystemPrivilegesForMultipleNodes", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class getFileSystemPrivilegesForMultipleNodesRequest
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string userMemberId;

		[MessageBodyMember(Namespace="", Order=1)]
		[XmlElement("fileSystemNodes", Form=XmlSchemaForm.Unqualified)]
		public FileSystemNode[] fileSystemNodes;

		public getFileSystemPrivilegesForMultipleNodesRequest()
		{
		}

		public getFileSystemPrivilegesForMultipleNodesRequest(string userMemberId, FileSystemNode[] fileSystemNodes)
		{
			this.userMemberId = userMemberId;
			this.fileSystemNodes = fileSystemNodes;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="getFileSystemPrivilegesForMultipleNodesResponse", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class getFileSystemPrivilegesForMultipleNodesResponse
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement("return", Form=XmlSchemaForm.Unqualified)]
		public FileSystemPrivileges[] @return;

		public getFileSystemPrivilegesForMultipleNodesResponse()
		{
		}

		public getFileSystemPrivilegesForMultipleNodesResponse(FileSystemPrivileges[] @return)
		{
			this.@return = @return;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="isParentADirectory", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class isParentADirectoryRequest
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string userMemberId;

		[MessageBodyMember(Namespace="", Order=1)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public FileSystemNode fileSystemNode;

		public isParentADirectoryRequest()
		{
		}

		public isParentADirectoryRequest(string userMemberId, FileSystemNode fileSystemNode)
		{
			this.userMemberId = userMemberId;
			this.fileSystemNode = fileSystemNode;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="isParentADirectoryResponse", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class isParentADirectoryResponse
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public bool @return;

		public isParentADirectoryResponse()
		{
		}

		public isParentADirectoryResponse(bool @return)
		{
			this.@return = @return;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="getFileSystemPrivileges", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class getFileSystemPrivilegesRequest
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string userMemberId;

		[MessageBodyMember(Namespace="", Order=1)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public FileSystemNode fileSystemNode;

		public getFileSystemPrivilegesRequest()
		{
		}

		public getFileSystemPrivilegesRequest(string userMemberId, FileSystemNode fileSystemNode)
		{
			this.userMemberId = userMemberId;
			this.fileSystemNode = fileSystemNode;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="getFileSystemPrivilegesResponse", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class getFileSystemPrivilegesResponse
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public FileSystemPrivileges @return;

		public getFileSystemPrivilegesResponse()
		{
		}

		public getFileSystemPrivilegesResponse(FileSystemPrivileges @return)
		{
			this.@return = @return;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="getSupportedFileTypes", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class getSupportedFileTypesRequest
	{
		public getSupportedFileTypesRequest()
		{
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="getSupportedFileTypesResponse", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class getSupportedFileTypesResponse
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement("return", Form=XmlSchemaForm.Unqualified)]
		public string[] @return;

		public getSupportedFileTypesResponse()
		{
		}

		public getSupportedFileTypesResponse(string[] @return)
		{
			this.@return = @return;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="getOpenSupportedFileTypes", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class getOpenSupportedFileTypesRequest
	{
		public getOpenSupportedFileTypesRequest()
		{
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="getOpenSupportedFileTypesResponse", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class getOpenSupportedFileTypesResponse
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement("return", Form=XmlSchemaForm.Unqualified)]
		public string[] @return;

		public getOpenSupportedFileTypesResponse()
		{
		}

		public getOpenSupportedFileTypesResponse(string[] @return)
		{
			this.@return = @return;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="listDirectoryContents", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class listDirectoryContentsRequest
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string userMemberId;

		[MessageBodyMember(Namespace="", Order=1)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public FileSystemNode fileSystemNode;

		public listDirectoryContentsRequest()
		{
		}

		public listDirectoryContentsRequest(string userMemberId, FileSystemNode fileSystemNode)
		{
			this.userMemberId = userMemberId;
			this.fileSystemNode = fileSystemNode;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="listDirectoryContentsResponse", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class listDirectoryContentsResponse
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public DirectoryContents @return;

		public listDirectoryContentsResponse()
		{
		}

		public listDirectoryContentsResponse(DirectoryContents @return)
		{
			this.@return = @return;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="fileIsRemapType", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class fileIsRemapTypeRequest
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string targetFile;

		public fileIsRemapTypeRequest()
		{
		}

		public fileIsRemapTypeRequest(string targetFile)
		{
			this.targetFile = targetFile;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="fileIsRemapTypeResponse", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class fileIsRemapTypeResponse
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public bool @return;

		public fileIsRemapTypeResponse()
		{
		}

		public fileIsRemapTypeResponse(bool @return)
		{
			this.@return = @return;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="getTrimmedFileName", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class getTrimmedFileNameRequest
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string fileName;

		[MessageBodyMember(Namespace="", Order=1)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public bool includeDeletedPrefix;

		public getTrimmedFileNameRequest()
		{
		}

		public getTrimmedFileNameRequest(string fileName, bool includeDeletedPrefix)
		{
			this.fileName = fileName;
			this.includeDeletedPrefix = includeDeletedPrefix;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="getTrimmedFileNameResponse", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class getTrimmedFileNameResponse
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string @return;

		public getTrimmedFileNameResponse()
		{
		}

		public getTrimmedFileNameResponse(string @return)
		{
			this.@return = @return;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="copyToMultipleDestinations", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class copyToMultipleDestinationsRequest
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string userMemberId;

		[MessageBodyMember(Namespace="", Order=1)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public FileSystemNode sourceFileSystemNode;

		[MessageBodyMember(Namespace="", Order=2)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string destinationFileName;

		[MessageBodyMember(Namespace="", Order=3)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string destinationNewFolderName;

		[MessageBodyMember(Namespace="", Order=4)]
		[XmlElement("destinations", Form=XmlSchemaForm.Unqualified)]
		public string[] destinations;

		[MessageBodyMember(Namespace="", Order=5)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public copyToMultipleRequestAnnotationType annotationsType;

		[MessageBodyMember(Namespace="", Order=6)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public bool overwriteIfExists;

		public copyToMultipleDestinationsRequest()
		{
		}

		public copyToMultipleDestinationsRequest(string userMemberId, FileSystemNode sourceFileSystemNode, string destinationFileName, string destinationNewFolderName, string[] destinations, copyToMultipleRequestAnnotationType annotationsType, bool overwriteIfExists)
		{
			this.userMemberId = userMemberId;
			this.sourceFileSystemNode = sourceFileSystemNode;
			this.destinationFileName = destinationFileName;
			this.destinationNewFolderName = destinationNewFolderName;
			this.destinations = destinations;
			this.annotationsType = annotationsType;
			this.overwriteIfExists = overwriteIfExists;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="copyToMultipleDestinationsResponse", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class copyToMultipleDestinationsResponse
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement("return", Form=XmlSchemaForm.Unqualified)]
		public string[] @return;

		public copyToMultipleDestinationsResponse()
		{
		}

		public copyToMultipleDestinationsResponse(string[] @return)
		{
			this.@return = @return;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="copyToGoogleDrive", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class copyToGoogleDriveRequest
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string userMemberId;

		[MessageBodyMember(Namespace="", Order=1)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public FileSystemNode fromFileSystemNode;

		[MessageBodyMember(Namespace="", Order=2)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string googleDriveFolderId;

		[MessageBodyMember(Namespace="", Order=3)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string authToken;

		[MessageBodyMember(Namespace="", Order=4)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public bool overwriteIfExists;

		[MessageBodyMember(Namespace="", Order=5)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string filePassword;

		public copyToGoogleDriveRequest()
		{
		}

		public copyToGoogleDriveRequest(string userMemberId, FileSystemNode fromFileSystemNode, string googleDriveFolderId, string authToken, bool overwriteIfExists, string filePassword)
		{
			this.userMemberId = userMemberId;
			this.fromFileSystemNode = fromFileSystemNode;
			this.googleDriveFolderId = googleDriveFolderId;
			this.authToken = authToken;
			this.overwriteIfExists = overwriteIfExists;
			this.filePassword = filePassword;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="copyToGoogleDriveResponse", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class copyToGoogleDriveResponse
	{
		public copyToGoogleDriveResponse()
		{
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="fileExistsOnGoogleDrive", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class fileExistsOnGoogleDriveRequest
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string userMemberId;

		[MessageBodyMember(Namespace="", Order=1)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string sourceFileName;

		[MessageBodyMember(Namespace="", Order=2)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string googleDriveFolderId;

		[MessageBodyMember(Namespace="", Order=3)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string authToken;

		public fileExistsOnGoogleDriveRequest()
		{
		}

		public fileExistsOnGoogleDriveRequest(string userMemberId, string sourceFileName, string googleDriveFolderId, string authToken)
		{
			this.userMemberId = userMemberId;
			this.sourceFileName = sourceFileName;
			this.googleDriveFolderId = googleDriveFolderId;
			this.authToken = authToken;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="fileExistsOnGoogleDriveResponse", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class fileExistsOnGoogleDriveResponse
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public bool @return;

		public fileExistsOnGoogleDriveResponse()
		{
		}

		public fileExistsOnGoogleDriveResponse(bool @return)
		{
			this.@return = @return;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="getGoogleDriveFolders", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class getGoogleDriveFoldersRequest
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string userMemberId;

		[MessageBodyMember(Namespace="", Order=1)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string googleDriveFolderId;

		[MessageBodyMember(Namespace="", Order=2)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string authToken;

		public getGoogleDriveFoldersRequest()
		{
		}

		public getGoogleDriveFoldersRequest(string userMemberId, string googleDriveFolderId, string authToken)
		{
			this.userMemberId = userMemberId;
			this.googleDriveFolderId = googleDriveFolderId;
			this.authToken = authToken;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="getGoogleDriveFoldersResponse", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class getGoogleDriveFoldersResponse
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement("return", Form=XmlSchemaForm.Unqualified)]
		public GoogleDriveFolder[] @return;

		public getGoogleDriveFoldersResponse()
		{
		}

		public getGoogleDriveFoldersResponse(GoogleDriveFolder[] @return)
		{
			this.@return = @return;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="computeStats", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class computeStatsRequest
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string userMemberId;

		[MessageBodyMember(Namespace="", Order=1)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public FileSystemNode fileSystemNode;

		public computeStatsRequest()
		{
		}

		public computeStatsRequest(string userMemberId, FileSystemNode fileSystemNode)
		{
			this.userMemberId = userMemberId;
			this.fileSystemNode = fileSystemNode;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="computeStatsResponse", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class computeStatsResponse
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public StorageStats @return;

		public computeStatsResponse()
		{
		}

		public computeStatsResponse(StorageStats @return)
		{
			this.@return = @return;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="getFileDownloadLocation", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class getFileDownloadLocationRequest
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string userMemberId;

		[MessageBodyMember(Namespace="", Order=1)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public FileSystemNode fileSystemNode;

		public getFileDownloadLocationRequest()
		{
		}

		public getFileDownloadLocationRequest(string userMemberId, FileSystemNode fileSystemNode)
		{
			this.userMemberId = userMemberId;
			this.fileSystemNode = fileSystemNode;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="getFileDownloadLocationResponse", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class getFileDownloadLocationResponse
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string @return;

		public getFileDownloadLocationResponse()
		{
		}

		public getFileDownloadLocationResponse(string @return)
		{
			this.@return = @return;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="existsBaseOrTelsavia", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class existsBaseOrTelsaviaRequest
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string userMemberId;

		[MessageBodyMember(Namespace="", Order=1)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public FileSystemNode fileSystemNode;

		public existsBaseOrTelsaviaRequest()
		{
		}

		public existsBaseOrTelsaviaRequest(string userMemberId, FileSystemNode fileSystemNode)
		{
			this.userMemberId = userMemberId;
			this.fileSystemNode = fileSystemNode;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="existsBaseOrTelsaviaResponse", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class existsBaseOrTelsaviaResponse
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public bool @return;

		public existsBaseOrTelsaviaResponse()
		{
		}

		public existsBaseOrTelsaviaResponse(bool @return)
		{
			this.@return = @return;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="deleteBaseOrTelsavia", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class deleteBaseOrTelsaviaRequest
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string userMemberId;

		[MessageBodyMember(Namespace="", Order=1)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public FileSystemNode fileSystemNode;

		public deleteBaseOrTelsaviaRequest()
		{
		}

		public deleteBaseOrTelsaviaRequest(string userMemberId, FileSystemNode fileSystemNode)
		{
			this.userMemberId = userMemberId;
			this.fileSystemNode = fileSystemNode;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="deleteBaseOrTelsaviaResponse", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class deleteBaseOrTelsaviaResponse
	{
		public deleteBaseOrTelsaviaResponse()
		{
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="updateGUID", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class updateGUIDRequest
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string ulGuid;

		[MessageBodyMember(Namespace="", Order=1)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string ownerMemberId;

		[MessageBodyMember(Namespace="", Order=2)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string relativePath;

		public updateGUIDRequest()
		{
		}

		public updateGUIDRequest(string ulGuid, string ownerMemberId, string relativePath)
		{
			this.ulGuid = ulGuid;
			this.ownerMemberId = ownerMemberId;
			this.relativePath = relativePath;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="updateGUIDResponse", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class updateGUIDResponse
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string @return;

		public updateGUIDResponse()
		{
		}

		public updateGUIDResponse(string @return)
		{
			this.@return = @return;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="generateGUID", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class generateGUIDRequest
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string ownerMemberId;

		[MessageBodyMember(Namespace="", Order=1)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string relativePath;

		public generateGUIDRequest()
		{
		}

		public generateGUIDRequest(string ownerMemberId, string relativePath)
		{
			this.ownerMemberId = ownerMemberId;
			this.relativePath = relativePath;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="generateGUIDResponse", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class generateGUIDResponse
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string @return;

		public generateGUIDResponse()
		{
		}

		public generateGUIDResponse(string @return)
		{
			this.@return = @return;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="getGUIDData", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class getGUIDDataRequest
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string ulGuid;

		public getGUIDDataRequest()
		{
		}

		public getGUIDDataRequest(string ulGuid)
		{
			this.ulGuid = ulGuid;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="getGUIDDataResponse", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class getGUIDDataResponse
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public UlFileGuid @return;

		public getGUIDDataResponse()
		{
		}

		public getGUIDDataResponse(UlFileGuid @return)
		{
			this.@return = @return;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="getGUIDForFile", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class getGUIDForFileRequest
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string ownerMemberId;

		[MessageBodyMember(Namespace="", Order=1)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string relativePath;

		public getGUIDForFileRequest()
		{
		}

		public getGUIDForFileRequest(string ownerMemberId, string relativePath)
		{
			this.ownerMemberId = ownerMemberId;
			this.relativePath = relativePath;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="getGUIDForFileResponse", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class getGUIDForFileResponse
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string @return;

		public getGUIDForFileResponse()
		{
		}

		public getGUIDForFileResponse(string @return)
		{
			this.@return = @return;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="removeGUID", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class removeGUIDRequest
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string ulGuid;

		public removeGUIDRequest()
		{
		}

		public removeGUIDRequest(string ulGuid)
		{
			this.ulGuid = ulGuid;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="removeGUIDResponse", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class removeGUIDResponse
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string @return;

		public removeGUIDResponse()
		{
		}

		public removeGUIDResponse(string @return)
		{
			this.@return = @return;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="deleteByGUID", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class deleteByGUIDRequest
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string userMemberId;

		[MessageBodyMember(Namespace="", Order=1)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string ulGuid;

		public deleteByGUIDRequest()
		{
		}

		public deleteByGUIDRequest(string userMemberId, string ulGuid)
		{
			this.userMemberId = userMemberId;
			this.ulGuid = ulGuid;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="deleteByGUIDResponse", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class deleteByGUIDResponse
	{
		public deleteByGUIDResponse()
		{
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="copyByGUID", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class copyByGUIDRequest
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string userMemberId;

		[MessageBodyMember(Namespace="", Order=1)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string ulGuid;

		[MessageBodyMember(Namespace="", Order=2)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public FileSystemNode toFileSystemNode;

		[MessageBodyMember(Namespace="", Order=3)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public bool overwriteIfExists;

		public copyByGUIDRequest()
		{
		}

		public copyByGUIDRequest(string userMemberId, string ulGuid, FileSystemNode toFileSystemNode, bool overwriteIfExists)
		{
			this.userMemberId = userMemberId;
			this.ulGuid = ulGuid;
			this.toFileSystemNode = toFileSystemNode;
			this.overwriteIfExists = overwriteIfExists;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="copyByGUIDResponse", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class copyByGUIDResponse
	{
		public copyByGUIDResponse()
		{
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="moveByGUID", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class moveByGUIDRequest
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string userMemberId;

		[MessageBodyMember(Namespace="", Order=1)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string ulGuid;

		[MessageBodyMember(Namespace="", Order=2)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public FileSystemNode toFileSystemNode;

		[MessageBodyMember(Namespace="", Order=3)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public bool overwriteIfExists;

		public moveByGUIDRequest()
		{
		}

		public moveByGUIDRequest(string userMemberId, string ulGuid, FileSystemNode toFileSystemNode, bool overwriteIfExists)
		{
			this.userMemberId = userMemberId;
			this.ulGuid = ulGuid;
			this.toFileSystemNode = toFileSystemNode;
			this.overwriteIfExists = overwriteIfExists;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="moveByGUIDResponse", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class moveByGUIDResponse
	{
		public moveByGUIDResponse()
		{
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="computeStatsByGUID", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class computeStatsByGUIDRequest
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string userMemberId;

		[MessageBodyMember(Namespace="", Order=1)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string ulGuid;

		public computeStatsByGUIDRequest()
		{
		}

		public computeStatsByGUIDRequest(string userMemberId, string ulGuid)
		{
			this.userMemberId = userMemberId;
			this.ulGuid = ulGuid;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="computeStatsByGUIDResponse", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class computeStatsByGUIDResponse
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public StorageStats @return;

		public computeStatsByGUIDResponse()
		{
		}

		public computeStatsByGUIDResponse(StorageStats @return)
		{
			this.@return = @return;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="getFileDownloadLocationByGUID", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class getFileDownloadLocationByGUIDRequest
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string userMemberId;

		[MessageBodyMember(Namespace="", Order=1)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string ulGuid;

		public getFileDownloadLocationByGUIDRequest()
		{
		}

		public getFileDownloadLocationByGUIDRequest(string userMemberId, string ulGuid)
		{
			this.userMemberId = userMemberId;
			this.ulGuid = ulGuid;
		}
	}

	[DebuggerStepThrough]
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[EditorBrowsable(EditorBrowsableState.Advanced)]
	[MessageContract(WrapperName="getFileDownloadLocationByGUIDResponse", WrapperNamespace="http://fireflyback.quanelin.com/", IsWrapped=true)]
	public partial class getFileDownloadLocationByGUIDResponse
	{
		[MessageBodyMember(Namespace="", Order=0)]
		[XmlElement(Form=XmlSchemaForm.Unqualified)]
		public string @return;

		public getFileDownloadLocationByGUIDResponse()
		{
		}

		public getFileDownloadLocationByGUIDResponse(string @return)
		{
			this.@return = @return;
		}
	}
}
