//------------------------------------------------------------------------------
// Settings of the program in the form the settings designer generates. Every setting is saved per user
// (user.config); the connection strings are application settings and serve only adapters that are given
// no connection of their own. DatabaseManager puts DatabaseDirectory under the common application data
// folder (an absolute path stands on its own).
//------------------------------------------------------------------------------

namespace Baustellensicherung.Properties {
    
    
    [global::System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "16.0.0.0")]
    internal sealed partial class Settings : global::System.Configuration.ApplicationSettingsBase {
        
        private static Settings defaultInstance = ((Settings)(global::System.Configuration.ApplicationSettingsBase.Synchronized(new Settings())));
        
        public static Settings Default {
            get {
                return defaultInstance;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("Baustellensicherung.db")]
        public string ABSDatabaseName {
            get {
                return ((string)(this["ABSDatabaseName"]));
            }
            set {
                this["ABSDatabaseName"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("PLZ.db")]
        public string PLZDatabaseName {
            get {
                return ((string)(this["PLZDatabaseName"]));
            }
            set {
                this["PLZDatabaseName"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("Adressen.db")]
        public string AdressenDatabaseName {
            get {
                return ((string)(this["AdressenDatabaseName"]));
            }
            set {
                this["AdressenDatabaseName"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("FSV-ABS")]
        public string DatabaseDirectory {
            get {
                return ((string)(this["DatabaseDirectory"]));
            }
            set {
                this["DatabaseDirectory"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("1")]
        public int PLZDatabaseVersion {
            get {
                return ((int)(this["PLZDatabaseVersion"]));
            }
            set {
                this["PLZDatabaseVersion"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("True")]
        public bool BaufeldUseHatchBrush {
            get {
                return ((bool)(this["BaufeldUseHatchBrush"]));
            }
            set {
                this["BaufeldUseHatchBrush"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("Red")]
        public global::System.Drawing.Color BaufeldBackColor {
            get {
                return ((global::System.Drawing.Color)(this["BaufeldBackColor"]));
            }
            set {
                this["BaufeldBackColor"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("128")]
        public int BaufeldBackColorAlpha {
            get {
                return ((int)(this["BaufeldBackColorAlpha"]));
            }
            set {
                this["BaufeldBackColorAlpha"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("Yellow")]
        public global::System.Drawing.Color BaufeldForeColor {
            get {
                return ((global::System.Drawing.Color)(this["BaufeldForeColor"]));
            }
            set {
                this["BaufeldForeColor"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("64")]
        public int BaufeldForeColorAlpha {
            get {
                return ((int)(this["BaufeldForeColorAlpha"]));
            }
            set {
                this["BaufeldForeColorAlpha"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("WideUpwardDiagonal")]
        public global::System.Drawing.Drawing2D.HatchStyle BaufeldHatchStyle {
            get {
                return ((global::System.Drawing.Drawing2D.HatchStyle)(this["BaufeldHatchStyle"]));
            }
            set {
                this["BaufeldHatchStyle"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("Red")]
        public global::System.Drawing.Color BaufeldPenColor {
            get {
                return ((global::System.Drawing.Color)(this["BaufeldPenColor"]));
            }
            set {
                this["BaufeldPenColor"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("2")]
        public float BaufeldPenWidth {
            get {
                return ((float)(this["BaufeldPenWidth"]));
            }
            set {
                this["BaufeldPenWidth"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("False")]
        public bool FormMaximized {
            get {
                return ((bool)(this["FormMaximized"]));
            }
            set {
                this["FormMaximized"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("1280, 900")]
        public global::System.Drawing.Size FormSize {
            get {
                return ((global::System.Drawing.Size)(this["FormSize"]));
            }
            set {
                this["FormSize"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("7")]
        public double MapZoom {
            get {
                return ((double)(this["MapZoom"]));
            }
            set {
                this["MapZoom"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("47.5")]
        public double MapLatitude {
            get {
                return ((double)(this["MapLatitude"]));
            }
            set {
                this["MapLatitude"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("14.5")]
        public double MapLongitude {
            get {
                return ((double)(this["MapLongitude"]));
            }
            set {
                this["MapLongitude"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("0")]
        public int MapProviderIndex {
            get {
                return ((int)(this["MapProviderIndex"]));
            }
            set {
                this["MapProviderIndex"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("NoProxyServer")]
        public global::Baustellensicherung.Utilities.ProxyOption OptionsMapProxy {
            get {
                return ((global::Baustellensicherung.Utilities.ProxyOption)(this["OptionsMapProxy"]));
            }
            set {
                this["OptionsMapProxy"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("")]
        public string OptionsMapProxyServerName {
            get {
                return ((string)(this["OptionsMapProxyServerName"]));
            }
            set {
                this["OptionsMapProxyServerName"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("8080")]
        public int OptionsMapProxyServerPort {
            get {
                return ((int)(this["OptionsMapProxyServerPort"]));
            }
            set {
                this["OptionsMapProxyServerPort"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("False")]
        public bool OptionsMapProxyCredentialsRequired {
            get {
                return ((bool)(this["OptionsMapProxyCredentialsRequired"]));
            }
            set {
                this["OptionsMapProxyCredentialsRequired"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("")]
        public string OptionsMapProxyServerUsername {
            get {
                return ((string)(this["OptionsMapProxyServerUsername"]));
            }
            set {
                this["OptionsMapProxyServerUsername"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("")]
        public string OptionsMapProxyServerPassword {
            get {
                return ((string)(this["OptionsMapProxyServerPassword"]));
            }
            set {
                this["OptionsMapProxyServerPassword"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("")]
        public string RecentFiles {
            get {
                return ((string)(this["RecentFiles"]));
            }
            set {
                this["RecentFiles"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("False")]
        public bool TextbausteineFormHideInactiveTBs {
            get {
                return ((bool)(this["TextbausteineFormHideInactiveTBs"]));
            }
            set {
                this["TextbausteineFormHideInactiveTBs"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("False")]
        public bool TextbausteineFormHideStandardTBs {
            get {
                return ((bool)(this["TextbausteineFormHideStandardTBs"]));
            }
            set {
                this["TextbausteineFormHideStandardTBs"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("100, 100")]
        public global::System.Drawing.Point TextbausteineFormLocation {
            get {
                return ((global::System.Drawing.Point)(this["TextbausteineFormLocation"]));
            }
            set {
                this["TextbausteineFormLocation"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("False")]
        public bool TextbausteineFormMaximized {
            get {
                return ((bool)(this["TextbausteineFormMaximized"]));
            }
            set {
                this["TextbausteineFormMaximized"] = value;
            }
        }
        
        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("1100, 800")]
        public global::System.Drawing.Size TextbausteineFormSize {
            get {
                return ((global::System.Drawing.Size)(this["TextbausteineFormSize"]));
            }
            set {
                this["TextbausteineFormSize"] = value;
            }
        }
        
        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.SpecialSettingAttribute(global::System.Configuration.SpecialSetting.ConnectionString)]
        [global::System.Configuration.DefaultSettingValueAttribute("Data Source=\"Baustellensicherung.db\";Synchronous=Off;Foreign Key Constraints=On")]
        public string BaustellensicherungConnectionString {
            get {
                return ((string)(this["BaustellensicherungConnectionString"]));
            }
        }
        
        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.SpecialSettingAttribute(global::System.Configuration.SpecialSetting.ConnectionString)]
        [global::System.Configuration.DefaultSettingValueAttribute("Data Source=\"Adressen.db\";Synchronous=Off;Foreign Key Constraints=On")]
        public string AdressenConnectionString {
            get {
                return ((string)(this["AdressenConnectionString"]));
            }
        }
        
        [global::System.Configuration.ApplicationScopedSettingAttribute()]
        [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
        [global::System.Configuration.SpecialSettingAttribute(global::System.Configuration.SpecialSetting.ConnectionString)]
        [global::System.Configuration.DefaultSettingValueAttribute("Data Source=\"PLZ.db\";Synchronous=Off;Foreign Key Constraints=On")]
        public string PLZConnectionString {
            get {
                return ((string)(this["PLZConnectionString"]));
            }
        }
    }
}
