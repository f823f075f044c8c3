namespace WebServiceProxy.FFProxy
{
    

    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")]
    public class FireflyEndpointClient : System.ServiceModel.ClientBase<WebServiceProxy.FFProxy.FireflyEndpoint>, WebServiceProxy.FFProxy.FireflyEndpoint
    {
        
        public FireflyEndpointClient()
        {
        }
        
        public FireflyEndpointClient(string endpointConfigurationName) : 
                base(endpointConfigurationName)
        {
        }
        
        public FireflyEndpointClient(string endpointConfigurationName, string remoteAddress) : 
                base(endpointConfigurationName, remoteAddress)
        {
        }
        
        public FireflyEndpointClient(string endpointConfigurationName, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(endpointConfigurationName, remoteAddress)
        {
        }
        
        public FireflyEndpointClient(System.ServiceModel.Channels.Binding binding, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(binding, remoteAddress)
        {
        }

        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WebServiceProxy.FFProxy.isUpResponse WebServiceProxy.FFProxy.FireflyEndpoint.isUp(WebServiceProxy.FFProxy.isUpRequest request)
        {
            return base.Channel.isUp(request);
        }
        
        public bool isUp()
        {
            WebServiceProxy.FFProxy.isUpRequest inValue = new WebServiceProxy.FFProxy.isUpRequest();
            WebServiceProxy.FFProxy.isUpResponse retVal = ((WebServiceProxy.FFProxy.FireflyEndpoint)(this)).isUp(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WebServiceProxy.FFProxy.GetTranslationResponse WebServiceProxy.FFProxy.FireflyEndpoint.GetTranslation(WebServiceProxy.FFProxy.GetTranslationRequest request)
        {
            return base.Channel.GetTranslation(request);
        }

        public WebServiceProxy.FFProxy.translateResponseBean GetTranslation(WebServiceProxy.FFProxy.translateRequestBean TranslateRequestBean)
        {
            WebServiceProxy.FFProxy.GetTranslationRequest inValue = new WebServiceProxy.FFProxy.GetTranslationRequest();
            inValue.TranslateRequestBean = TranslateRequestBean;
            WebServiceProxy.FFProxy.GetTranslationResponse retVal = ((WebServiceProxy.FFProxy.FireflyEndpoint)(this)).GetTranslation(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WebServiceProxy.FFProxy.GetLanguagesResponse WebServiceProxy.FFProxy.FireflyEndpoint.GetLanguages(WebServiceProxy.FFProxy.GetLanguagesRequest request)
        {
            return base.Channel.GetLanguages(request);
        }
        
        public WebServiceProxy.FFProxy.languageResponseBean GetLanguages()
        {
            WebServiceProxy.FFProxy.GetLanguagesRequest inValue = new WebServiceProxy.FFProxy.GetLanguagesRequest();
            WebServiceProxy.FFProxy.GetLanguagesResponse retVal = ((WebServiceProxy.FFProxy.FireflyEndpoint)(this)).GetLanguages(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WebServiceProxy.FFProxy.LoginDesktopSSOUserFromAuthTokenResponse WebServiceProxy.FFProxy.FireflyEndpoint.LoginDesktopSSOUserFromAuthToken(WebServiceProxy.FFProxy.LoginDesktopSSOUserFromAuthTokenRequest request)
        {
            return base.Channel.LoginDesktopSSOUserFromAuthToken(request);
        }

        public WebServiceProxy.FFProxy.loginResponseBean LoginDesktopSSOUserFromAuthToken(WebServiceProxy.FFProxy.loginDesktopSSORequestBean LoginDesktopSSORequestBean)
        {
            WebServiceProxy.FFProxy.LoginDesktopSSOUserFromAuthTokenRequest inValue = new WebServiceProxy.FFProxy.LoginDesktopSSOUserFromAuthTokenRequest();
            inValue.LoginDesktopSSORequestBean = LoginDesktopSSORequestBean;
            WebServiceProxy.FFProxy.LoginDesktopSSOUserFromAuthTokenResponse retVal = ((WebServiceProxy.FFProxy.FireflyEndpoint)(this)).LoginDesktopSSOUserFromAuthToken(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WebServiceProxy.FFProxy.LoginDesktopSSOUserResponse WebServiceProxy.FFProxy.FireflyEndpoint.LoginDesktopSSOUser(WebServiceProxy.FFProxy.LoginDesktopSSOUserRequest request)
        {
            return base.Channel.LoginDesktopSSOUser(request);
        }

        public WebServiceProxy.FFProxy.loginResponseBean LoginDesktopSSOUser(WebServiceProxy.FFProxy.loginDesktopSSORequestBean LoginDesktopSSORequestBean)
        {
            WebServiceProxy.FFProxy.LoginDesktopSSOUserRequest inValue = new WebServiceProxy.FFProxy.LoginDesktopSSOUserRequest();
            inValue.LoginDesktopSSORequestBean = LoginDesktopSSORequestBean;
            WebServiceProxy.FFProxy.LoginDesktopSSOUserResponse retVal = ((WebServiceProxy.FFProxy.FireflyEndpoint)(this)).LoginDesktopSSOUser(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WebServiceProxy.FFProxy.LoginSSOResponse WebServiceProxy.FFProxy.FireflyEndpoint.LoginSSO(WebServiceProxy.FFProxy.LoginSSORequest request)
        {
            return base.Channel.LoginSSO(request);
        }
        
        public WebServiceProxy.FFProxy.loginResponseBean LoginSSO(WebServiceProxy.FFProxy.loginSSORequestBean LoginSSORequestBean)
        {
            WebServiceProxy.FFProxy.LoginSSORequest inValue = new WebServiceProxy.FFProxy.LoginSSORequest();
            inValue.LoginSSORequestBean = LoginSSORequestBean;
            WebServiceProxy.FFProxy.LoginSSOResponse retVal = ((WebServiceProxy.FFProxy.FireflyEndpoint)(this)).LoginSSO(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WebServiceProxy.FFProxy.LoginResponse WebServiceProxy.FFProxy.FireflyEndpoint.Login(WebServiceProxy.FFProxy.LoginRequest request)
        {
            return base.Channel.Login(request);
        }
        
        public WebServiceProxy.FFProxy.loginResponseBean Login(WebServiceProxy.FFProxy.loginRequestBean LoginRequestBean)
        {
            WebServiceProxy.FFProxy.LoginRequest inValue = new WebServiceProxy.FFProxy.LoginRequest();
            inValue.LoginRequestBean = LoginRequestBean;
            WebServiceProxy.FFProxy.LoginResponse retVal = ((WebServiceProxy.FFProxy.FireflyEndpoint)(this)).Login(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WebServiceProxy.FFProxy.GoogleLoginResponse WebServiceProxy.FFProxy.FireflyEndpoint.GoogleLogin(WebServiceProxy.FFProxy.GoogleLoginRequest request)
        {
            return base.Channel.GoogleLogin(request);
        }
        
        public WebServiceProxy.FFProxy.loginResponseBean GoogleLogin(WebServiceProxy.FFProxy.loginRequestBean LoginRequestBean)
        {
            WebServiceProxy.FFProxy.GoogleLoginRequest inValue = new WebServiceProxy.FFProxy.GoogleLoginRequest();
            inValue.LoginRequestBean = LoginRequestBean;
            WebServiceProxy.FFProxy.GoogleLoginResponse retVal = ((WebServiceProxy.FFProxy.FireflyEndpoint)(this)).GoogleLogin(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WebServiceProxy.FFProxy.LogoutResponse WebServiceProxy.FFProxy.FireflyEndpoint.Logout(WebServiceProxy.FFProxy.LogoutRequest request)
        {
            return base.Channel.Logout(request);
        }
        
        public WebServiceProxy.FFProxy.responseBean Logout(WebServiceProxy.FFProxy.requestBean RequestBean)
        {
            WebServiceProxy.FFProxy.LogoutRequest inValue = new WebServiceProxy.FFProxy.LogoutRequest();
            inValue.RequestBean = RequestBean;
            WebServiceProxy.FFProxy.LogoutResponse retVal = ((WebServiceProxy.FFProxy.FireflyEndpoint)(this)).Logout(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WebServiceProxy.FFProxy.KeepSessionAliveResponse WebServiceProxy.FFProxy.FireflyEndpoint.KeepSessionAlive(WebServiceProxy.FFProxy.KeepSessionAliveRequest request)
        {
            return base.Channel.KeepSessionAlive(request);
        }
        
        public WebServiceProxy.FFProxy.responseBean KeepSessionAlive(WebServiceProxy.FFProxy.requestBean RequestBean)
        {
            WebServiceProxy.FFProxy.KeepSessionAliveRequest inValue = new WebServiceProxy.FFProxy.KeepSessionAliveRequest();
            inValue.RequestBean = RequestBean;
            WebServiceProxy.FFProxy.KeepSessionAliveResponse retVal = ((WebServiceProxy.FFProxy.FireflyEndpoint)(this)).KeepSessionAlive(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WebServiceProxy.FFProxy.LogClientUpdatesResponse WebServiceProxy.FFProxy.FireflyEndpoint.LogClientUpdates(WebServiceProxy.FFProxy.LogClientUpdatesRequest request)
        {
            return base.Channel.LogClientUpdates(request);
        }
        
        public WebServiceProxy.FFProxy.responseBean LogClientUpdates(WebServiceProxy.FFProxy.logClientUpdateRequestBean LogClientUpdateRequestBean)
        {
            WebServiceProxy.FFProxy.LogClientUpdatesRequest inValue = new WebServiceProxy.FFProxy.LogClientUpdatesRequest();
            inValue.LogClientUpdateRequestBean = LogClientUpdateRequestBean;
            WebServiceProxy.FFProxy.LogClientUpdatesResponse retVal = ((WebServiceProxy.FFProxy.FireflyEndpoint)(this)).LogClientUpdates(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WebServiceProxy.FFProxy.LogDataPointsResponse WebServiceProxy.FFProxy.FireflyEndpoint.LogDataPoints(WebServiceProxy.FFProxy.LogDataPointsRequest request)
        {
            return base.Channel.LogDataPoints(request);
        }
        
        public WebServiceProxy.FFProxy.responseBean LogDataPoints(WebServiceProxy.FFProxy.logDataPointRequestBean LogDataPointRequestBean)
        {
            WebServiceProxy.FFProxy.LogDataPointsRequest inValue = new WebServiceProxy.FFProxy.LogDataPointsRequest();
            inValue.LogDataPointRequestBean = LogDataPointRequestBean;
            WebServiceProxy.FFProxy.LogDataPointsResponse retVal = ((WebServiceProxy.FFProxy.FireflyEndpoint)(this)).LogDataPoints(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WebServiceProxy.FFProxy.SaveClientBlobResponse WebServiceProxy.FFProxy.FireflyEndpoint.SaveClientBlob(WebServiceProxy.FFProxy.SaveClientBlobRequest request)
        {
            return base.Channel.SaveClientBlob(request);
        }
        
        public WebServiceProxy.FFProxy.responseBean SaveClientBlob(WebServiceProxy.FFProxy.saveClientBlobRequestBean SaveClientBlobRequestBean)
        {
            WebServiceProxy.FFProxy.SaveClientBlobRequest inValue = new WebServiceProxy.FFProxy.SaveClientBlobRequest();
            inValue.SaveClientBlobRequestBean = SaveClientBlobRequestBean;
            WebServiceProxy.FFProxy.SaveClientBlobResponse retVal = ((WebServiceProxy.FFProxy.FireflyEndpoint)(this)).SaveClientBlob(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WebServiceProxy.FFProxy.FindClientDataResponse WebServiceProxy.FFProxy.FireflyEndpoint.FindClientData(WebServiceProxy.FFProxy.FindClientDataRequest request)
        {
            return base.Channel.FindClientData(request);
        }
        
        public WebServiceProxy.FFProxy.findClientDataResponseBean FindClientData(WebServiceProxy.FFProxy.findClientDataRequestBean FindClientDataRequestBean)
        {
            WebServiceProxy.FFProxy.FindClientDataRequest inValue = new WebServiceProxy.FFProxy.FindClientDataRequest();
            inValue.FindClientDataRequestBean = FindClientDataRequestBean;
            WebServiceProxy.FFProxy.FindClientDataResponse retVal = ((WebServiceProxy.FFProxy.FireflyEndpoint)(this)).FindClientData(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WebServiceProxy.FFProxy.FindClientBlobResponse WebServiceProxy.FFProxy.FireflyEndpoint.FindClientBlob(WebServiceProxy.FFProxy.FindClientBlobRequest request)
        {
            return base.Channel.FindClientBlob(request);
        }
        
        public WebServiceProxy.FFProxy.findClientBlobResponseBean FindClientBlob(WebServiceProxy.FFProxy.findClientBlobRequestBean FindClientBlobRequestBean)
        {
            WebServiceProxy.FFProxy.FindClientBlobRequest inValue = new WebServiceProxy.FFProxy.FindClientBlobRequest();
            inValue.FindClientBlobRequestBean = FindClientBlobRequestBean;
            WebServiceProxy.FFProxy.FindClientBlobResponse retVal = ((WebServiceProxy.FFProxy.FireflyEndpoint)(this)).FindClientBlob(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WebServiceProxy.FFProxy.ValidateUserByMemberIdResponse WebServiceProxy.FFProxy.FireflyEndpoint.ValidateUserByMemberId(WebServiceProxy.FFProxy.ValidateUserByMemberIdRequest request)
        {
            return base.Channel.ValidateUserByMemberId(request);
        }
        
        public WebServiceProxy.FFProxy.responseBean ValidateUserByMemberId(WebServiceProxy.FFProxy.userValidationRequestBean UserValidationRequestBean)
        {
            WebServiceProxy.FFProxy.ValidateUserByMemberIdRequest inValue = new WebServiceProxy.FFProxy.ValidateUserByMemberIdRequest();
            inValue.UserValidationRequestBean = UserValidationRequestBean;
            WebServiceProxy.FFProxy.ValidateUserByMemberIdResponse retVal = ((WebServiceProxy.FFProxy.FireflyEndpoint)(this)).ValidateUserByMemberId(inValue);
            return retVal.@return;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WebServiceProxy.FFProxy.GetVoiceListResponse WebServiceProxy.FFProxy.FireflyEndpoint.GetVoiceList(WebServiceProxy.FFProxy.GetVoiceListRequest request)
        {
            return base.Channel.GetVoiceList(request);
        }
        
        public WebServiceProxy.FFProxy.voiceDataResponseBean GetVoiceList(WebServiceProxy.FFProxy.voiceDataRequestBean VoiceDataRequestBean)
        {
            WebServiceProxy.FFProxy.GetVoiceListRequest inValue = new WebServiceProxy.FFProxy.GetVoiceListRequest();
            inValue.VoiceDataRequestBean = VoiceDataRequestBean;
            WebServiceProxy.FFProxy.GetVoiceListResponse retVal = ((WebServiceProxy.FFProxy.FireflyEndpoint)(this)).GetVoiceList(inValue);
            return retVal.@return;
        }
    }
}
