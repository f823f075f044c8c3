namespace DALNELIO.UL20Client {
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    public class UL2EndpointClient : System.ServiceModel.ClientBase<UL2Endpoint>, UL2Endpoint {
        
        public UL2EndpointClient() {
        }
        
        public UL2EndpointClient(string endpointConfigurationName) : 
                base(endpointConfigurationName) {
        }
        
        public UL2EndpointClient(string endpointConfigurationName, string remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public UL2EndpointClient(string endpointConfigurationName, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public UL2EndpointClient(System.ServiceModel.Channels.Binding binding, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(binding, remoteAddress) {
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        copyResponse UL2Endpoint.copy(copyRequest request) {
            return base.Channel.copy(request);
        }
        
        public void copy(string userMemberId, DALNELIO.UL20Client.FileSystemNode fromFileSystemNode, DALNELIO.UL20Client.FileSystemNode toFileSystemNode, bool overwriteIfExists) {
            copyRequest inValue = new copyRequest();
            inValue.userMemberId = userMemberId;
            inValue.fromFileSystemNode = fromFileSystemNode;
            inValue.toFileSystemNode = toFileSystemNode;
            inValue.overwriteIfExists = overwriteIfExists;
            UL2Endpoint inValue1 = ((UL2Endpoint)(this));
            inValue1.copy(inValue);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        deleteResponse UL2Endpoint.delete(deleteRequest request) {
            return base.Channel.delete(request);
        }
        
        public void delete(string userMemberId, DALNELIO.UL20Client.FileSystemNode fileSystemNode) {
            deleteRequest inValue = new deleteRequest();
            inValue.userMemberId = userMemberId;
            inValue.fileSystemNode = fileSystemNode;
            UL2Endpoint inValue1 = ((UL2Endpoint)(this));
            inValue1.delete(inValue);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        existsResponse UL2Endpoint.exists(existsRequest request) {
            return base.Channel.exists(request);
        }
        
        public bool exists(string userMemberId, DALNELIO.UL20Client.FileSystemNode fileSystemNode) {
            existsRequest inValue = new existsRequest();
            inValue.userMemberId = userMemberId;
            inValue.fileSystemNode = fileSystemNode;
            existsResponse retVal = ((UL2Endpoint)(this)).exists(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        createDirectoryResponse UL2Endpoint.createDirectory(createDirectoryRequest request) {
            return base.Channel.createDirectory(request);
        }
        
        public void createDirectory(string userMemberId, DALNELIO.UL20Client.FileSystemNode fileSystemNode) {
            createDirectoryRequest inValue = new createDirectoryRequest();
            inValue.userMemberId = userMemberId;
            inValue.fileSystemNode = fileSystemNode;
            UL2Endpoint inValue1 = ((UL2Endpoint)(this));
            inValue1.createDirectory(inValue);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        isDirectoryResponse UL2Endpoint.isDirectory(isDirectoryRequest request) {
            return base.Channel.isDirectory(request);
        }
        
        public bool isDirectory(string userMemberId, DALNELIO.UL20Client.FileSystemNode fileSystemNode) {
            isDirectoryRequest inValue = new isDirectoryRequest();
            inValue.userMemberId = userMemberId;
            inValue.fileSystemNode = fileSystemNode;
            isDirectoryResponse retVal = ((UL2Endpoint)(this)).isDirectory(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        isFileResponse UL2Endpoint.isFile(isFileRequest request) {
            return base.Channel.isFile(request);
        }
        
        public bool isFile(string userMemberId, DALNELIO.UL20Client.FileSystemNode fileSystemNode) {
            isFileRequest inValue = new isFileRequest();
            inValue.userMemberId = userMemberId;
            inValue.fileSystemNode = fileSystemNode;
            isFileResponse retVal = ((UL2Endpoint)(this)).isFile(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        isUpResponse UL2Endpoint.isUp(isUpRequest request) {
            return base.Channel.isUp(request);
        }
        
        public bool isUp() {
            isUpRequest inValue = new isUpRequest();
            isUpResponse retVal = ((UL2Endpoint)(this)).isUp(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        moveResponse UL2Endpoint.move(moveRequest request) {
            return base.Channel.move(request);
        }
        
        public void move(string userMemberId, DALNELIO.UL20Client.FileSystemNode fromFileSystemNode, DALNELIO.UL20Client.FileSystemNode toFileSystemNode, bool overwriteIfExists) {
            moveRequest inValue = new moveRequest();
            inValue.userMemberId = userMemberId;
            inValue.fromFileSystemNode = fromFileSystemNode;
            inValue.toFileSystemNode = toFileSystemNode;
            inValue.overwriteIfExists = overwriteIfExists;
            UL2Endpoint inValue1 = ((UL2Endpoint)(this));
            inValue1.move(inValue);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        absolutePathResponse UL2Endpoint.absolutePath(absolutePathRequest request) {
            return base.Channel.absolutePath(request);
        }
        
        public string absolutePath(string userMemberId, DALNELIO.UL20Client.FileSystemNode fileSystemNode) {
            absolutePathRequest inValue = new absolutePathRequest();
            inValue.userMemberId = userMemberId;
            inValue.fileSystemNode = fileSystemNode;
            absolutePathResponse retVal = ((UL2Endpoint)(this)).absolutePath(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        getBatchUploadBaseDirectoryResponse UL2Endpoint.getBatchUploadBaseDirectory(getBatchUploadBaseDirectoryRequest request) {
            return base.Channel.getBatchUploadBaseDirectory(request);
        }
        
        public string getBatchUploadBaseDirectory(string userMemberId) {
            getBatchUploadBaseDirectoryRequest inValue = new getBatchUploadBaseDirectoryRequest();
            inValue.userMemberId = userMemberId;
            getBatchUploadBaseDirectoryResponse retVal = ((UL2Endpoint)(this)).getBatchUploadBaseDirectory(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        getLocalFileUploadBaseDirectoryResponse UL2Endpoint.getLocalFileUploadBaseDirectory(getLocalFileUploadBaseDirectoryRequest request) {
            return base.Channel.getLocalFileUploadBaseDirectory(request);
        }
        
        public string getLocalFileUploadBaseDirectory(string userMemberId) {
            getLocalFileUploadBaseDirectoryRequest inValue = new getLocalFileUploadBaseDirectoryRequest();
            inValue.userMemberId = userMemberId;
            getLocalFileUploadBaseDirectoryResponse retVal = ((UL2Endpoint)(this)).getLocalFileUploadBaseDirectory(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        getLocalFileUploadPathResponse UL2Endpoint.getLocalFileUploadPath(getLocalFileUploadPathRequest request) {
            return base.Channel.getLocalFileUploadPath(request);
        }
        
        public string getLocalFileUploadPath(string userMemberId) {
            getLocalFileUploadPathRequest inValue = new getLocalFileUploadPathRequest();
            inValue.userMemberId = userMemberId;
            getLocalFileUploadPathResponse retVal = ((UL2Endpoint)(this)).getLocalFileUploadPath(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        getVisibleLibrariesNewFFShapeResponse UL2Endpoint.getVisibleLibrariesNewFFShape(getVisibleLibrariesNewFFShapeRequest request) {
            return base.Channel.getVisibleLibrariesNewFFShape(request);
        }
        
        public DALNELIO.UL20Client.VisibleLibraries getVisibleLibrariesNewFFShape(string userMemberId) {
            getVisibleLibrariesNewFFShapeRequest inValue = new getVisibleLibrariesNewFFShapeRequest();
            inValue.userMemberId = userMemberId;
            getVisibleLibrariesNewFFShapeResponse retVal = ((UL2Endpoint)(this)).getVisibleLibrariesNewFFShape(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        getVisibleLibrariesResponse UL2Endpoint.getVisibleLibraries(getVisibleLibrariesRequest request) {
            return base.Channel.getVisibleLibraries(request);
        }
        
        public DALNELIO.UL20Client.VisibleLibraries getVisibleLibraries(string userMemberId) {
            getVisibleLibrariesRequest inValue = new getVisibleLibrariesRequest();
            inValue.userMemberId = userMemberId;
            getVisibleLibrariesResponse retVal = ((UL2Endpoint)(this)).getVisibleLibraries(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        getFileSystemPrivilegesForMultipleNodesResponse UL2Endpoint.getFileSystemPrivilegesForMultipleNodes(getFileSystemPrivilegesForMultipleNodesRequest request) {
            return base.Channel.getFileSystemPrivilegesForMultipleNodes(request);
        }
        
        public DALNELIO.UL20Client.FileSystemPrivileges[] getFileSystemPrivilegesForMultipleNodes(string userMemberId, DALNELIO.UL20Client.FileSystemNode[] fileSystemNodes) {
            getFileSystemPrivilegesForMultipleNodesRequest inValue = new getFileSystemPrivilegesForMultipleNodesRequest();
            inValue.userMemberId = userMemberId;
            inValue.fileSystemNodes = fileSystemNodes;
            getFileSystemPrivilegesForMultipleNodesResponse retVal = ((UL2Endpoint)(this)).getFileSystemPrivilegesForMultipleNodes(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        isParentADirectoryResponse UL2Endpoint.isParentADirectory(isParentADirectoryRequest request) {
            return base.Channel.isParentADirectory(request);
        }
        
        public bool isParentADirectory(string userMemberId, DALNELIO.UL20Client.FileSystemNode fileSystemNode) {
            isParentADirectoryRequest inValue = new isParentADirectoryRequest();
            inValue.userMemberId = userMemberId;
            inValue.fileSystemNode = fileSystemNode;
            isParentADirectoryResponse retVal = ((UL2Endpoint)(this)).isParentADirectory(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        getFileSystemPrivilegesResponse UL2Endpoint.getFileSystemPrivileges(getFileSystemPrivilegesRequest request) {
            return base.Channel.getFileSystemPrivileges(request);
        }
        
        public DALNELIO.UL20Client.FileSystemPrivileges getFileSystemPrivileges(string userMemberId, DALNELIO.UL20Client.FileSystemNode fileSystemNode) {
            getFileSystemPrivilegesRequest inValue = new getFileSystemPrivilegesRequest();
            inValue.userMemberId = userMemberId;
            inValue.fileSystemNode = fileSystemNode;
            getFileSystemPrivilegesResponse retVal = ((UL2Endpoint)(this)).getFileSystemPrivileges(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        getSupportedFileTypesResponse UL2Endpoint.getSupportedFileTypes(getSupportedFileTypesRequest request) {
            return base.Channel.getSupportedFileTypes(request);
        }
        
        public string[] getSupportedFileTypes() {
            getSupportedFileTypesRequest inValue = new getSupportedFileTypesRequest();
            getSupportedFileTypesResponse retVal = ((UL2Endpoint)(this)).getSupportedFileTypes(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        getOpenSupportedFileTypesResponse UL2Endpoint.getOpenSupportedFileTypes(getOpenSupportedFileTypesRequest request) {
            return base.Channel.getOpenSupportedFileTypes(request);
        }
        
        public string[] getOpenSupportedFileTypes() {
            getOpenSupportedFileTypesRequest inValue = new getOpenSupportedFileTypesRequest();
            getOpenSupportedFileTypesResponse retVal = ((UL2Endpoint)(this)).getOpenSupportedFileTypes(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        listDirectoryContentsResponse UL2Endpoint.listDirectoryContents(listDirectoryContentsRequest request) {
            return base.Channel.listDirectoryContents(request);
        }
        
        public DALNELIO.UL20Client.DirectoryContents listDirectoryContents(string userMemberId, DALNELIO.UL20Client.FileSystemNode fileSystemNode) {
            listDirectoryContentsRequest inValue = new listDirectoryContentsRequest();
            inValue.userMemberId = userMemberId;
            inValue.fileSystemNode = fileSystemNode;
            listDirectoryContentsResponse retVal = ((UL2Endpoint)(this)).listDirectoryContents(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        fileIsRemapTypeResponse UL2Endpoint.fileIsRemapType(fileIsRemapTypeRequest request) {
            return base.Channel.fileIsRemapType(request);
        }
        
        public bool fileIsRemapType(string targetFile) {
            fileIsRemapTypeRequest inValue = new fileIsRemapTypeRequest();
            inValue.targetFile = targetFile;
            fileIsRemapTypeResponse retVal = ((UL2Endpoint)(this)).fileIsRemapType(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        getTrimmedFileNameResponse UL2Endpoint.getTrimmedFileName(getTrimmedFileNameRequest request) {
            return base.Channel.getTrimmedFileName(request);
        }
        
        public string getTrimmedFileName(string fileName, bool includeDeletedPrefix) {
            getTrimmedFileNameRequest inValue = new getTrimmedFileNameRequest();
            inValue.fileName = fileName;
            inValue.includeDeletedPrefix = includeDeletedPrefix;
            getTrimmedFileNameResponse retVal = ((UL2Endpoint)(this)).getTrimmedFileName(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        copyToMultipleDestinationsResponse UL2Endpoint.copyToMultipleDestinations(copyToMultipleDestinationsRequest request) {
            return base.Channel.copyToMultipleDestinations(request);
        }
        
        public string[] copyToMultipleDestinations(string userMemberId, DALNELIO.UL20Client.FileSystemNode sourceFileSystemNode, string destinationFileName, string destinationNewFolderName, string[] destinations, DALNELIO.UL20Client.copyToMultipleRequestAnnotationType annotationsType, bool overwriteIfExists) {
            copyToMultipleDestinationsRequest inValue = new copyToMultipleDestinationsRequest();
            inValue.userMemberId = userMemberId;
            inValue.sourceFileSystemNode = sourceFileSystemNode;
            inValue.destinationFileName = destinationFileName;
            inValue.destinationNewFolderName = destinationNewFolderName;
            inValue.destinations = destinations;
            inValue.annotationsType = annotationsType;
            inValue.overwriteIfExists = overwriteIfExists;
            copyToMultipleDestinationsResponse retVal = ((UL2Endpoint)(this)).copyToMultipleDestinations(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        copyToGoogleDriveResponse UL2Endpoint.copyToGoogleDrive(copyToGoogleDriveRequest request) {
            return base.Channel.copyToGoogleDrive(request);
        }
        
        public void copyToGoogleDrive(string userMemberId, DALNELIO.UL20Client.FileSystemNode fromFileSystemNode, string googleDriveFolderId, string authToken, bool overwriteIfExists, string filePassword) {
            copyToGoogleDriveRequest inValue = new copyToGoogleDriveRequest();
            inValue.userMemberId = userMemberId;
            inValue.fromFileSystemNode = fromFileSystemNode;
            inValue.googleDriveFolderId = googleDriveFolderId;
            inValue.authToken = authToken;
            inValue.overwriteIfExists = overwriteIfExists;
            inValue.filePassword = filePassword;
            UL2Endpoint inValue1 = ((UL2Endpoint)(this));
            inValue1.copyToGoogleDrive(inValue);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        fileExistsOnGoogleDriveResponse UL2Endpoint.fileExistsOnGoogleDrive(fileExistsOnGoogleDriveRequest request) {
            return base.Channel.fileExistsOnGoogleDrive(request);
        }
        
        public bool fileExistsOnGoogleDrive(string userMemberId, string sourceFileName, string googleDriveFolderId, string authToken) {
            fileExistsOnGoogleDriveRequest inValue = new fileExistsOnGoogleDriveRequest();
            inValue.userMemberId = userMemberId;
            inValue.sourceFileName = sourceFileName;
            inValue.googleDriveFolderId = googleDriveFolderId;
            inValue.authToken = authToken;
            fileExistsOnGoogleDriveResponse retVal = ((UL2Endpoint)(this)).fileExistsOnGoogleDrive(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        getGoogleDriveFoldersResponse UL2Endpoint.getGoogleDriveFolders(getGoogleDriveFoldersRequest request) {
            return base.Channel.getGoogleDriveFolders(request);
        }
        
        public DALNELIO.UL20Client.GoogleDriveFolder[] getGoogleDriveFolders(string userMemberId, string googleDriveFolderId, string authToken) {
            getGoogleDriveFoldersRequest inValue = new getGoogleDriveFoldersRequest();
            inValue.userMemberId = userMemberId;
            inValue.googleDriveFolderId = googleDriveFolderId;
            inValue.authToken = authToken;
            getGoogleDriveFoldersResponse retVal = ((UL2Endpoint)(this)).getGoogleDriveFolders(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        computeStatsResponse UL2Endpoint.computeStats(computeStatsRequest request) {
            return base.Channel.computeStats(request);
        }
        
        public DALNELIO.UL20Client.StorageStats computeStats(string userMemberId, DALNELIO.UL20Client.FileSystemNode fileSystemNode) {
            computeStatsRequest inValue = new computeStatsRequest();
            inValue.userMemberId = userMemberId;
            inValue.fileSystemNode = fileSystemNode;
            computeStatsResponse retVal = ((UL2Endpoint)(this)).computeStats(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        getFileDownloadLocationResponse UL2Endpoint.getFileDownloadLocation(getFileDownloadLocationRequest request) {
            return base.Channel.getFileDownloadLocation(request);
        }
        
        public string getFileDownloadLocation(string userMemberId, DALNELIO.UL20Client.FileSystemNode fileSystemNode) {
            getFileDownloadLocationRequest inValue = new getFileDownloadLocationRequest();
            inValue.userMemberId = userMemberId;
            inValue.fileSystemNode = fileSystemNode;
            getFileDownloadLocationResponse retVal = ((UL2Endpoint)(this)).getFileDownloadLocation(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        existsBaseOrTelsaviaResponse UL2Endpoint.existsBaseOrTelsavia(existsBaseOrTelsaviaRequest request) {
            return base.Channel.existsBaseOrTelsavia(request);
        }
        
        public bool existsBaseOrTelsavia(string userMemberId, DALNELIO.UL20Client.FileSystemNode fileSystemNode) {
            existsBaseOrTelsaviaRequest inValue = new existsBaseOrTelsaviaRequest();
            inValue.userMemberId = userMemberId;
            inValue.fileSystemNode = fileSystemNode;
            existsBaseOrTelsaviaResponse retVal = ((UL2Endpoint)(this)).existsBaseOrTelsavia(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        deleteBaseOrTelsaviaResponse UL2Endpoint.deleteBaseOrTelsavia(deleteBaseOrTelsaviaRequest request) {
            return base.Channel.deleteBaseOrTelsavia(request);
        }
        
        public void deleteBaseOrTelsavia(string userMemberId, DALNELIO.UL20Client.FileSystemNode fileSystemNode) {
            deleteBaseOrTelsaviaRequest inValue = new deleteBaseOrTelsaviaRequest();
            inValue.userMemberId = userMemberId;
            inValue.fileSystemNode = fileSystemNode;
            UL2Endpoint inValue1 = ((UL2Endpoint)(this));
            inValue1.deleteBaseOrTelsavia(inValue);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        updateGUIDResponse UL2Endpoint.updateGUID(updateGUIDRequest request) {
            return base.Channel.updateGUID(request);
        }
        
        public string updateGUID(string ulGuid, string ownerMemberId, string relativePath) {
            updateGUIDRequest inValue = new updateGUIDRequest();
            inValue.ulGuid = ulGuid;
            inValue.ownerMemberId = ownerMemberId;
            inValue.relativePath = relativePath;
            updateGUIDResponse retVal = ((UL2Endpoint)(this)).updateGUID(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        generateGUIDResponse UL2Endpoint.generateGUID(generateGUIDRequest request) {
            return base.Channel.generateGUID(request);
        }
        
        public string generateGUID(string ownerMemberId, string relativePath) {
            generateGUIDRequest inValue = new generateGUIDRequest();
            inValue.ownerMemberId = ownerMemberId;
            inValue.relativePath = relativePath;
            generateGUIDResponse retVal = ((UL2Endpoint)(this)).generateGUID(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        getGUIDDataResponse UL2Endpoint.getGUIDData(getGUIDDataRequest request) {
            return base.Channel.getGUIDData(request);
        }
        
        public DALNELIO.UL20Client.UlFileGuid getGUIDData(string ulGuid) {
            getGUIDDataRequest inValue = new getGUIDDataRequest();
            inValue.ulGuid = ulGuid;
            getGUIDDataResponse retVal = ((UL2Endpoint)(this)).getGUIDData(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        getGUIDForFileResponse UL2Endpoint.getGUIDForFile(getGUIDForFileRequest request) {
            return base.Channel.getGUIDForFile(request);
        }
        
        public string getGUIDForFile(string ownerMemberId, string relativePath) {
            getGUIDForFileRequest inValue = new getGUIDForFileRequest();
            inValue.ownerMemberId = ownerMemberId;
            inValue.relativePath = relativePath;
            getGUIDForFileResponse retVal = ((UL2Endpoint)(this)).getGUIDForFile(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        removeGUIDResponse UL2Endpoint.removeGUID(removeGUIDRequest request) {
            return base.Channel.removeGUID(request);
        }
        
        public string removeGUID(string ulGuid) {
            removeGUIDRequest inValue = new removeGUIDRequest();
            inValue.ulGuid = ulGuid;
            removeGUIDResponse retVal = ((UL2Endpoint)(this)).removeGUID(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        deleteByGUIDResponse UL2Endpoint.deleteByGUID(deleteByGUIDRequest request) {
            return base.Channel.deleteByGUID(request);
        }
        
        public void deleteByGUID(string userMemberId, string ulGuid) {
            deleteByGUIDRequest inValue = new deleteByGUIDRequest();
            inValue.userMemberId = userMemberId;
            inValue.ulGuid = ulGuid;
            UL2Endpoint inValue1 = ((UL2Endpoint)(this));
            inValue1.deleteByGUID(inValue);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        copyByGUIDResponse UL2Endpoint.copyByGUID(copyByGUIDRequest request) {
            return base.Channel.copyByGUID(request);
        }
        
        public void copyByGUID(string userMemberId, string ulGuid, DALNELIO.UL20Client.FileSystemNode toFileSystemNode, bool overwriteIfExists) {
            copyByGUIDRequest inValue = new copyByGUIDRequest();
            inValue.userMemberId = userMemberId;
            inValue.ulGuid = ulGuid;
            inValue.toFileSystemNode = toFileSystemNode;
            inValue.overwriteIfExists = overwriteIfExists;
            UL2Endpoint inValue1 = ((UL2Endpoint)(this));
            inValue1.copyByGUID(inValue);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        moveByGUIDResponse UL2Endpoint.moveByGUID(moveByGUIDRequest request) {
            return base.Channel.moveByGUID(request);
        }
        
        public void moveByGUID(string userMemberId, string ulGuid, DALNELIO.UL20Client.FileSystemNode toFileSystemNode, bool overwriteIfExists) {
            moveByGUIDRequest inValue = new moveByGUIDRequest();
            inValue.userMemberId = userMemberId;
            inValue.ulGuid = ulGuid;
            inValue.toFileSystemNode = toFileSystemNode;
            inValue.overwriteIfExists = overwriteIfExists;
            UL2Endpoint inValue1 = ((UL2Endpoint)(this));
            inValue1.moveByGUID(inValue);
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        computeStatsByGUIDResponse UL2Endpoint.computeStatsByGUID(computeStatsByGUIDRequest request) {
            return base.Channel.computeStatsByGUID(request);
        }
        
        public DALNELIO.UL20Client.StorageStats computeStatsByGUID(string userMemberId, string ulGuid) {
            computeStatsByGUIDRequest inValue = new computeStatsByGUIDRequest();
            inValue.userMemberId = userMemberId;
            inValue.ulGuid = ulGuid;
            computeStatsByGUIDResponse retVal = ((UL2Endpoint)(this)).computeStatsByGUID(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        getFileDownloadLocationByGUIDResponse UL2Endpoint.getFileDownloadLocationByGUID(getFileDownloadLocationByGUIDRequest request) {
            return base.Channel.getFileDownloadLocationByGUID(request);
        }
        
        public string getFileDownloadLocationByGUID(string userMemberId, string ulGuid) {
            getFileDownloadLocationByGUIDRequest inValue = new getFileDownloadLocationByGUIDRequest();
            inValue.userMemberId = userMemberId;
            inValue.ulGuid = ulGuid;
            getFileDownloadLocationByGUIDResponse retVal = ((UL2Endpoint)(this)).getFileDownloadLocationByGUID(inValue);
            return retVal.@return;
        }
    }
}
