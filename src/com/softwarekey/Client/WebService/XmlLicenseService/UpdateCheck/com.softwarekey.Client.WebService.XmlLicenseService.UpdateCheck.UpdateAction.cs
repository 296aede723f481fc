namespace com.softwarekey.Client.WebService.XmlLicenseService.UpdateCheck {
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.8.3761.0")]
    [System.SerializableAttribute()]
    [System.Xml.Serialization.XmlType(Namespace="http://webservice.XmlLicense.SoftwareKey.com/")]
    public enum UpdateAction {
        
        /// <remarks/>
        NONE,
        
        /// <remarks/>
        HOTFIX,
        
        /// <remarks/>
        SERVICE_RELEASE,
        
        /// <remarks/>
        FEATURE_RELEASE,
        
        /// <remarks/>
        UPGRADE,
        
        /// <remarks/>
        OTHER,
    }

}
