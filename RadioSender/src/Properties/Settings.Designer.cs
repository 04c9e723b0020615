namespace RadioSender.Properties {
    
    
    [global::System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "15.8.0.0")]
    internal sealed class Settings : global::System.Configuration.ApplicationSettingsBase {
        
        private static Settings defaultInstance = ((Settings)(global::System.Configuration.ApplicationSettingsBase.Synchronized(new Settings())));
        
        public static Settings Default {
            get {
                return defaultInstance;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("192.168.1.2")]
        public string IP_SERVER {
            get {
                return ((string)(this["IP_SERVER"]));
            }
            set {
                this["IP_SERVER"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("True")]
        public bool CHECK_NETWORK {
            get {
                return ((bool)(this["CHECK_NETWORK"]));
            }
            set {
                this["CHECK_NETWORK"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("True")]
        public bool TRY_AGAIN {
            get {
                return ((bool)(this["TRY_AGAIN"]));
            }
            set {
                this["TRY_AGAIN"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("False")]
        public bool IGNORE_ERRORS {
            get {
                return ((bool)(this["IGNORE_ERRORS"]));
            }
            set {
                this["IGNORE_ERRORS"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("8080")]
        public string PORTA_SERVER {
            get {
                return ((string)(this["PORTA_SERVER"]));
            }
            set {
                this["PORTA_SERVER"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("")]
        public string TOS_API_KEY {
            get {
                return ((string)(this["TOS_API_KEY"]));
            }
            set {
                this["TOS_API_KEY"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("")]
        public string TOS_EVENT_ID {
            get {
                return ((string)(this["TOS_EVENT_ID"]));
            }
            set {
                this["TOS_EVENT_ID"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("False")]
        public bool TOS_USE {
            get {
                return ((bool)(this["TOS_USE"]));
            }
            set {
                this["TOS_USE"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("False")]
        public bool SEND_TO_OBTEREX {
            get {
                return ((bool)(this["SEND_TO_OBTEREX"]));
            }
            set {
                this["SEND_TO_OBTEREX"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("False")]
        public bool ROC_USE {
            get {
                return ((bool)(this["ROC_USE"]));
            }
            set {
                this["ROC_USE"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("http://127.0.0.1:8091/roc")]
        public string ROC_URL {
            get {
                return ((string)(this["ROC_URL"]));
            }
            set {
                this["ROC_URL"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("")]
        public string ROC_EVENT_ID {
            get {
                return ((string)(this["ROC_EVENT_ID"]));
            }
            set {
                this["ROC_EVENT_ID"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("False")]
        public bool SIRAP_SERVER_USE {
            get {
                return ((bool)(this["SIRAP_SERVER_USE"]));
            }
            set {
                this["SIRAP_SERVER_USE"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("10000")]
        public string SIRAP_SERVER_PORT {
            get {
                return ((string)(this["SIRAP_SERVER_PORT"]));
            }
            set {
                this["SIRAP_SERVER_PORT"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("v2")]
        public string SIRAP_SERVER_VERSION {
            get {
                return ((string)(this["SIRAP_SERVER_VERSION"]));
            }
            set {
                this["SIRAP_SERVER_VERSION"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("SOAP")]
        public string SITOS_API_TYPE {
            get {
                return ((string)(this["SITOS_API_TYPE"]));
            }
            set {
                this["SITOS_API_TYPE"] = value;
            }
        }
    }
}
