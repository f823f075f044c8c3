using System;
using System.CodeDom.Compiler;
using System.ServiceModel;
using System.Xml.Serialization;

namespace DALNELIO.UL20Client
{
	/// <summary>
	/// Service Contract from wsdl: WSDLService [UL2Endpoint]
	/// </summary>
	[GeneratedCode("System.ServiceModel", "4.0.0.0")]
	[ServiceContractAttribute(Namespace="http://fireflyback.quanelin.com/", ConfigurationName="DALNELIO.UL20Client.UL2Endpoint")]
	public interface UL2Endpoint {
		
		// CODEGEN: Generating message contract since message copyRequest does not have explicit operation/return names
		/// <summary>
		/// Service Operation: copy
		/// </summary>
		[OperationContract(Action="", ReplyAction="*")]
		[FaultContract(typeof(OperationNotPermitted), Action="", Name="OperationNotPermitted")]
		[FaultContract(typeof(FileSystemProblem), Action="", Name="FileSystemProblem")]
		[XmlSerializerFormat(SupportFaults=true)]
		copyResponse copy(copyRequest request);
		
		// CODEGEN: Generating message contract since message deleteRequest does not have explicit operation/return names
		/// <summary>
		/// Service Operation: delete
		/// </summary>
		[OperationContract(Action="", ReplyAction="*")]
		[FaultContract(typeof(OperationNotPermitted), Action="", Name="OperationNotPermitted")]
		[FaultContract(typeof(FileSystemProblem), Action="", Name="FileSystemProblem")]
		[XmlSerializerFormat(SupportFaults=true)]
		deleteResponse delete(deleteRequest request);
		
		/// <summary>
		/// Service Operation: exists
		/// </summary>
		[OperationContract(Action="", ReplyAction="*")]
		[FaultContract(typeof(OperationNotPermitted), Action="", Name="OperationNotPermitted")]
		[FaultContract(typeof(FileSystemProblem), Action="", Name="FileSystemProblem")]
		[XmlSerializerFormat(SupportFaults=true)]
		[return: MessageParameter(Name="return")]
		existsResponse exists(existsRequest request);
		
		/// <summary>
		/// Service Operation: createDirectory
		/// </summary>
		[OperationContract(Action="", ReplyAction="*")]
		[FaultContract(typeof(OperationNotPermitted), Action="", Name="OperationNotPermitted")]
		[FaultContract(typeof(FileSystemProblem), Action="", Name="FileSystemProblem")]
		[XmlSerializerFormat(SupportFaults=true)]
		createDirectoryResponse createDirectory(createDirectoryRequest request);
		
		/// <summary>
		/// Service Operation: isDirectory
		/// </summary>
		[OperationContract(Action="", ReplyAction="*")]
		[FaultContract(typeof(OperationNotPermitted), Action="", Name="OperationNotPermitted")]
		[FaultContract(typeof(FileSystemProblem), Action="", Name="FileSystemProblem")]
		[XmlSerializerFormat(SupportFaults=true)]
		[return: MessageParameter(Name="return")]
		isDirectoryResponse isDirectory(isDirectoryRequest request);
		
		/// <summary>
		/// Service Operation: isFile
		/// </summary>
		[OperationContract(Action="", ReplyAction="*")]
		[FaultContract(typeof(OperationNotPermitted), Action="", Name="OperationNotPermitted")]
		[FaultContract(typeof(FileSystemProblem), Action="", Name="FileSystemProblem")]
		[XmlSerializerFormat(SupportFaults=true)]
		[return: MessageParameter(Name="return")]
		isFileResponse isFile(isFileRequest request);
		
		/// <summary>
		/// Service Operation: isUp
		/// </summary>
		[OperationContract(Action="", ReplyAction="*")]
		[FaultContract(typeof(FileSystemProblem), Action="", Name="FileSystemProblem")]
		[XmlSerializerFormat(SupportFaults=true)]
		[return: MessageParameter(Name="return")]
		isUpResponse isUp(isUpRequest request);
		
		/// <summary>
		/// Service Operation: move
		/// </summary>
		[OperationContract(Action="", ReplyAction="*")]
		[FaultContract(typeof(OperationNotPermitted), Action="", Name="OperationNotPermitted")]
		[FaultContract(typeof(FileSystemProblem), Action="", Name="FileSystemProblem")]
		[XmlSerializerFormat(SupportFaults=true)]
		moveResponse move(moveRequest request);
		
		/// <summary>
		/// Service Operation: absolutePath
		/// </summary>
		[OperationContract(Action="", ReplyAction="*")]
		[FaultContract(typeof(OperationNotPermitted), Action="", Name="OperationNotPermitted")]
		[FaultContract(typeof(FileSystemProblem), Action="", Name="FileSystemProblem")]
		[XmlSerializerFormat(SupportFaults=true)]
		[return: MessageParameter(Name="return")]
		absolutePathResponse absolutePath(absolutePathRequest request);
		
		/// <summary>
		/// Service Operation: getBatchUploadBaseDirectory
		/// </summary>
		[OperationContract(Action="", ReplyAction="*")]
		[FaultContract(typeof(FileSystemProblem), Action="", Name="FileSystemProblem")]
		[XmlSerializerFormat(SupportFaults=true)]
		[return: MessageParameter(Name="return")]
		getBatchUploadBaseDirectoryResponse getBatchUploadBaseDirectory(getBatchUploadBaseDirectoryRequest request);
		
		/// <summary>
		/// Service Operation: getLocalFileUploadBaseDirectory
		/// </summary>
		[OperationContract(Action="", ReplyAction="*")]
		[FaultContract(typeof(FileSystemProblem), Action="", Name="FileSystemProblem")]
		[XmlSerializerFormat(SupportFaults=true)]
		[return: MessageParameter(Name="return")]
		getLocalFileUploadBaseDirectoryResponse getLocalFileUploadBaseDirectory(getLocalFileUploadBaseDirectoryRequest request);
		
		/// <summary>
		/// Service Operation: getLocalFileUploadPath
		/// </summary>
		[OperationContract(Action="", ReplyAction="*")]
		[FaultContract(typeof(FileSystemProblem), Action="", Name="FileSystemProblem")]
		[XmlSerializerFormat(SupportFaults=true)]
		[return: MessageParameter(Name="return")]
		getLocalFileUploadPathResponse getLocalFileUploadPath(getLocalFileUploadPathRequest request);
		
		/// <summary>
		/// Service Operation: getVisibleLibrariesNewFFShape
		/// </summary>
		[OperationContract(Action="", ReplyAction="*")]
		[FaultContract(typeof(FileSystemProblem), Action="", Name="FileSystemProblem")]
		[XmlSerializerFormat(SupportFaults=true)]
		[return: MessageParameter(Name="return")]
		getVisibleLibrariesNewFFShapeResponse getVisibleLibrariesNewFFShape(getVisibleLibrariesNewFFShapeRequest request);
		
		/// <summary>
		/// Service Operation: getVisibleLibraries
		/// </summary>
		[OperationContract(Action="", ReplyAction="*")]
		[FaultContract(typeof(FileSystemProblem), Action="", Name="FileSystemProblem")]
		[XmlSerializerFormat(SupportFaults=true)]
		[return: MessageParameter(Name="return")]
		getVisibleLibrariesResponse getVisibleLibraries(getVisibleLibrariesRequest request);
		
		/// <summary>
		/// Service Operation: getFileSystemPrivilegesForMultipleNodes
		/// </summary>
		[OperationContract(Action="", ReplyAction="*")]
		[FaultContract(typeof(FileSystemProblem), Action="", Name="FileSystemProblem")]
		[XmlSerializerFormat(SupportFaults=true)]
		[return: MessageParameter(Name="return")]
		getFileSystemPrivilegesForMultipleNodesResponse getFileSystemPrivilegesForMultipleNodes(getFileSystemPrivilegesForMultipleNodesRequest request);
		
		/// <summary>
		/// Service Operation: isParentADirectory
		/// </summary>
		[OperationContract(Action="", ReplyAction="*")]
		[FaultContract(typeof(OperationNotPermitted), Action="", Name="OperationNotPermitted")]
		[FaultContract(typeof(FileSystemProblem), Action="", Name="FileSystemProblem")]
		[XmlSerializerFormat(SupportFaults=true)]
		[return: MessageParameter(Name="return")]
		isParentADirectoryResponse isParentADirectory(isParentADirectoryRequest request);
		
		/// <summary>
		/// Service Operation: getFileSystemPrivileges
		/// </summary>
		[OperationContract(Action="", ReplyAction="*")]
		[FaultContract(typeof(FileSystemProblem), Action="", Name="FileSystemProblem")]
		[XmlSerializerFormat(SupportFaults=true)]
		[return: MessageParameter(Name="return")]
		getFileSystemPrivilegesResponse getFileSystemPrivileges(getFileSystemPrivilegesRequest request);
		
		/// <summary>
		/// Service Operation: getSupportedFileTypes
		/// </summary>
		[OperationContract(Action="", ReplyAction="*")]
		[FaultContract(typeof(FileSystemProblem), Action="", Name="FileSystemProblem")]
		[XmlSerializerFormat(SupportFaults=true)]
		[return: MessageParameter(Name="return")]
		getSupportedFileTypesResponse getSupportedFileTypes(getSupportedFileTypesRequest request);
		
		/// <summary>
		/// Service Operation: getOpenSupportedFileTypes
		/// </summary>
		[OperationContract(Action="", ReplyAction="*")]
		[FaultContract(typeof(FileSystemProblem), Action="", Name="FileSystemProblem")]
		[XmlSerializerFormat(SupportFaults=true)]
		[return: MessageParameter(Name="return")]
		getOpenSupportedFileTypesResponse getOpenSupportedFileTypes(getOpenSupportedFileTypesRequest request);
		
		/// <summary>
		/// Service Operation: listDirectoryContents
		/// </summary>
		[OperationContract(Action="", ReplyAction="*")]
		[FaultContract(typeof(FileSystemProblem), Action="", Name="FileSystemProblem")]
		[XmlSerializerFormat(SupportFaults=true)]
		[return: MessageParameter(Name="return")]
		listDirectoryContentsResponse listDirectoryContents(listDirectoryContentsRequest request);
		
		/// <summary>
		/// Service Operation: fileIsRemapType
		/// </summary>
		[OperationContract(Action="", ReplyAction="*")]
		[FaultContract(typeof(FileSystemProblem), Action="", Name="FileSystemProblem")]
		[XmlSerializerFormat(SupportFaults=true)]
		[return: MessageParameter(Name="return")]
		fileIsRemapTypeResponse fileIsRemapType(fileIsRemapTypeRequest request);
		
		/// <summary>
		/// Service Operation: getTrimmedFileName
		/// </summary>
		[OperationContract(Action="", ReplyAction="*")]
		[XmlSerializerFormat(SupportFaults=true)]
		[return: MessageParameter(Name="return")]
		getTrimmedFileNameResponse getTrimmedFileName(getTrimmedFileNameRequest request);

		/// <summary>
		/// Service Operation: copyToMultipleDestinations
		/// </summary>
		[OperationContract(Action="", ReplyAction="*")]
		[FaultContract(typeof(OperationNotPermitted), Action="", Name="OperationNotPermitted")]
		[FaultContract(typeof(FileSystemProblem), Action="", Name="FileSystemProblem")]
		[XmlSerializerFormat(SupportFaults=true)]
		[return: MessageParameter(Name="return")]
		copyToMultipleDestinationsResponse copyToMultipleDestinations(copyToMultipleDestinationsRequest request);
		
		/// <summary>
		/// Service Operation: copyToGoogleDrive
		/// </summary>
		[OperationContract(Action="", ReplyAction="*")]
		[FaultContract(typeof(OperationNotPermitted), Action="", Name="OperationNotPermitted")]
		[FaultContract(typeof(FileSystemProblem), Action="", Name="FileSystemProblem")]
		[XmlSerializerFormat(SupportFaults=true)]
		copyToGoogleDriveResponse copyToGoogleDrive(copyToGoogleDriveRequest request);
		
		/// <summary>
		/// Service Operation: fileExistsOnGoogleDrive
		/// </summary>
		[OperationContract(Action="", ReplyAction="*")]
		[FaultContract(typeof(OperationNotPermitted), Action="", Name="OperationNotPermitted")]
		[XmlSerializerFormat(SupportFaults=true)]
		[return: MessageParameter(Name="return")]
		fileExistsOnGoogleDriveResponse fileExistsOnGoogleDrive(fileExistsOnGoogleDriveRequest request);
		
		/// <summary>
		/// Service Operation: getGoogleDriveFolders
		/// </summary>
		[OperationContract(Action="", ReplyAction="*")]
		[FaultContract(typeof(OperationNotPermitted), Action="", Name="OperationNotPermitted")]
		[FaultContract(typeof(FileSystemProblem), Action="", Name="FileSystemProblem")]
		[XmlSerializerFormat(SupportFaults=true)]
		[return: MessageParameter(Name="return")]
		getGoogleDriveFoldersResponse getGoogleDriveFolders(getGoogleDriveFoldersRequest request);
		
		/// <summary>
		/// Service Operation: computeStats
		/// </summary>
		[OperationContract(Action="", ReplyAction="*")]
		[FaultContract(typeof(OperationNotPermitted), Action="", Name="OperationNotPermitted")]
		[FaultContract(typeof(FileSystemProblem), Action="", Name="FileSystemProblem")]
		[XmlSerializerFormat(SupportFaults=true)]
		[return: MessageParameter(Name="return")]
		computeStatsResponse computeStats(computeStatsRequest request);
		
		/// <summary>
		/// Service Operation: getFileDownloadLocation
		/// </summary>
		[OperationContract(Action="", ReplyAction="*")]
		[FaultContract(typeof(OperationNotPermitted), Action="", Name="OperationNotPermitted")]
		[FaultContract(typeof(FileSystemProblem), Action="", Name="FileSystemProblem")]
		[XmlSerializerFormat(SupportFaults=true)]
		[return: MessageParameter(Name="return")]
		getFileDownloadLocationResponse getFileDownloadLocation(getFileDownloadLocationRequest request);
		
		/// <summary>
		/// Service Operation: existsBaseOrTelsavia
		/// </summary>
		[OperationContract(Action="", ReplyAction="*")]
		[FaultContract(typeof(OperationNotPermitted), Action="", Name="OperationNotPermitted")]
		[FaultContract(typeof(FileSystemProblem), Action="", Name="FileSystemProblem")]
		[XmlSerializerFormat(SupportFaults=true)]
		[return: MessageParameter(Name="return")]
		existsBaseOrTelsaviaResponse existsBaseOrTelsavia(existsBaseOrTelsaviaRequest request);
		
		/// <summary>
		/// Service Operation: deleteBaseOrTelsavia
		/// </summary>
		[OperationContract(Action="", ReplyAction="*")]
		[FaultContract(typeof(OperationNotPermitted), Action="", Name="OperationNotPermitted")]
		[FaultContract(typeof(FileSystemProblem), Action="", Name="FileSystemProblem")]
		[XmlSerializerFormat(SupportFaults=true)]
		deleteBaseOrTelsaviaResponse deleteBaseOrTelsavia(deleteBaseOrTelsaviaRequest request);
		
		/// <summary>
		/// Service Operation: updateGUID
		/// </summary>
		[OperationContract(Action="", ReplyAction="*")]
		[FaultContract(typeof(UlGuidProblem), Action="", Name="UlGuidProblem")]
		[FaultContract(typeof(OperationNotPermitted), Action="", Name="OperationNotPermitted")]
		[FaultContract(typeof(FileSystemProblem), Action="", Name="FileSystemProblem")]
		[XmlSerializerFormat(SupportFaults=true)]
		[return: MessageParameter(Name="return")]
		updateGUIDResponse updateGUID(updateGUIDRequest request);
		
		/// <summary>
		/// Service Operation: generateGUID
		/// </summary>
		[OperationContract(Action="", ReplyAction="*")]
		[FaultContract(typeof(UlGuidProblem), Action="", Name="UlGuidProblem")]
		[FaultContract(typeof(OperationNotPermitted), Action="", Name="OperationNotPermitted")]
		[FaultContract(typeof(FileSystemProblem), Action="", Name="FileSystemProblem")]
		[XmlSerializerFormat(SupportFaults=true)]
		[return: MessageParameter(Name="return")]
		generateGUIDResponse generateGUID(generateGUIDRequest request);
		
		/// <summary>
		/// Service Operation: getGUIDData
		/// </summary>
		[OperationContract(Action="", ReplyAction="*")]
		[FaultContract(typeof(UlGuidProblem), Action="", Name="UlGuidProblem")]
		[XmlSerializerFormat(SupportFaults=true)]
		[return: MessageParameter(Name="return")]
		getGUIDDataResponse getGUIDData(getGUIDDataRequest request);
		
		/// <summary>
		/// Service Operation: getGUIDForFile
		/// </summary>
		[OperationContract(Action="", ReplyAction="*")]
		[FaultContract(typeof(UlGuidProblem), Action="", Name="UlGuidProblem")]
		[XmlSerializerFormat(SupportFaults=true)]
		[return: MessageParameter(Name="return")]
		getGUIDForFileResponse getGUIDForFile(getGUIDForFileRequest request);
		
		/// <summary>
		/// Service Operation: removeGUID
		/// </summary>
		[OperationContract(Action="", ReplyAction="*")]
		[FaultContract(typeof(UlGuidProblem), Action="", Name="UlGuidProblem")]
		[XmlSerializerFormat(SupportFaults=true)]
		[return: MessageParameter(Name="return")]
		removeGUIDResponse removeGUID(removeGUIDRequest request);
		
		/// <summary>
		/// Service Operation: deleteByGUID
		/// </summary>
		[OperationContract(Action="", ReplyAction="*")]
		[FaultContract(typeof(UlGuidProblem), Action="", Name="UlGuidProblem")]
		[FaultContract(typeof(OperationNotPermitted), Action="", Name="OperationNotPermitted")]
		[FaultContract(typeof(FileSystemProblem), Action="", Name="FileSystemProblem")]
		[XmlSerializerFormat(SupportFaults=true)]
		deleteByGUIDResponse deleteByGUID(deleteByGUIDRequest request);
		
		/// <summary>
		/// Service Operation: copyByGUID
		/// </summary>
		[OperationContract(Action="", ReplyAction="*")]
		[FaultContract(typeof(UlGuidProblem), Action="", Name="UlGuidProblem")]
		[FaultContract(typeof(OperationNotPermitted), Action="", Name="OperationNotPermitted")]
		[FaultContract(typeof(FileSystemProblem), Action="", Name="FileSystemProblem")]
		[XmlSerializerFormat(SupportFaults=true)]
		copyByGUIDResponse copyByGUID(copyByGUIDRequest request);
		
		/// <summary>
		/// Service Operation: moveByGUID
		/// </summary>
		[OperationContract(Action="", ReplyAction="*")]
		[FaultContract(typeof(UlGuidProblem), Action="", Name="UlGuidProblem")]
		[FaultContract(typeof(OperationNotPermitted), Action="", Name="OperationNotPermitted")]
		[FaultContract(typeof(FileSystemProblem), Action="", Name="FileSystemProblem")]
		[XmlSerializerFormat(SupportFaults=true)]
		moveByGUIDResponse moveByGUID(moveByGUIDRequest request);
		
		/// <summary>
		/// Service Operation: computeStatsByGUID
		/// </summary>
		[OperationContract(Action="", ReplyAction="*")]
		[FaultContract(typeof(UlGuidProblem), Action="", Name="UlGuidProblem")]
		[FaultContract(typeof(OperationNotPermitted), Action="", Name="OperationNotPermitted")]
		[FaultContract(typeof(FileSystemProblem), Action="", Name="FileSystemProblem")]
		[XmlSerializerFormat(SupportFaults=true)]
		[return: MessageParameter(Name="return")]
		computeStatsByGUIDResponse computeStatsByGUID(computeStatsByGUIDRequest request);
		
		/// <summary>
		/// Service Operation: getFileDownloadLocationByGUID
		/// </summary>
		[OperationContract(Action="", ReplyAction="*")]
		[FaultContract(typeof(UlGuidProblem), Action="", Name="UlGuidProblem")]
		[FaultContract(typeof(OperationNotPermitted), Action="", Name="OperationNotPermitted")]
		[FaultContract(typeof(FileSystemProblem), Action="", Name="FileSystemProblem")]
		[XmlSerializerFormat(SupportFaults=true)]
		[return: MessageParameter(Name="return")]
		getFileDownloadLocationByGUIDResponse getFileDownloadLocationByGUID(getFileDownloadLocationByGUIDRequest request);
	}
}
