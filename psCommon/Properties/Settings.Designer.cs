namespace psCommon.Properties {
    using System.Configuration;
    
    
    /// <summary>
    /// This class provides settings for the application, forms and user controls.
    /// </summary>
    [System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "17.7.0.0")]
    internal sealed partial class Settings : global::System.Configuration.ApplicationSettingsBase {
        
        private static Settings defaultInstance = ((Settings)(global::System.Configuration.ApplicationSettingsBase.Synchronized(new Settings())));
        
        public static Settings Default {
            get {
                return defaultInstance;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("ProjectSymbols")]
        public string sProjectSymbols {
            get {
                return ((string)(this["sProjectSymbols"]));
            }
            set {
                this["sProjectSymbols"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("Typicals")]
        public string sTypicals {
            get {
                return ((string)(this["sTypicals"]));
            }
            set {
                this["sTypicals"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("Specials")]
        public string sSpecials {
            get {
                return ((string)(this["sSpecials"]));
            }
            set {
                this["sSpecials"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("psZipFiles")]
        public string sZip {
            get {
                return ((string)(this["sZip"]));
            }
            set {
                this["sZip"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("fileToCopy")]
        public string sFilesToCopy {
            get {
                return ((string)(this["sFilesToCopy"]));
            }
            set {
                this["sFilesToCopy"] = value;
            }
        }
    }
}
