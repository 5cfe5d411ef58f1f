// prideRa's user settings (the designer file of Settings.settings that the code reads).
namespace prideRa.Properties
{
    internal sealed partial class Settings : global::System.Configuration.ApplicationSettingsBase
    {
        private static Settings defaultInstance = (Settings)global::System.Configuration.ApplicationSettingsBase.Synchronized(new Settings());

        public static Settings Default
        {
            get { return defaultInstance; }
        }

        /// <summary>
        /// Saves every setting with its value: Mono's provider writes a setting that keeps its
        /// default, or that has not been read yet, as an empty one (so after the palette's first
        /// Upgrade and Save all of them read back empty); each is given its own value first.
        /// </summary>
        public override void Save()
        {
            foreach (global::System.Configuration.SettingsPropertyValue value in PropertyValues)
                value.PropertyValue = value.PropertyValue;
            base.Save();
        }

        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("True")]
        public bool isFirstUse
        {
            get { return ((bool)(this["isFirstUse"])); }
            set { this["isFirstUse"] = value; }
        }

        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("False")]
        public bool isUpgraded
        {
            get { return ((bool)(this["isUpgraded"])); }
            set { this["isUpgraded"] = value; }
        }

        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("Yes")]
        public string sYes
        {
            get { return ((string)(this["sYes"])); }
            set { this["sYes"] = value; }
        }

        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("No")]
        public string sNo
        {
            get { return ((string)(this["sNo"])); }
            set { this["sNo"] = value; }
        }

        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute(" not")]
        public string sNot
        {
            get { return ((string)(this["sNot"])); }
            set { this["sNot"] = value; }
        }

        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute(" the line selected is")]
        public string sLineSelected
        {
            get { return ((string)(this["sLineSelected"])); }
            set { this["sLineSelected"] = value; }
        }

        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("Select project symbols to replace: ")]
        public string pSelectToReplace
        {
            get { return ((string)(this["pSelectToReplace"])); }
            set { this["pSelectToReplace"] = value; }
        }

        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("Enter a description for the new typical here (not Required)")]
        public string sMakeDescription
        {
            get { return ((string)(this["sMakeDescription"])); }
            set { this["sMakeDescription"] = value; }
        }

        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("Description")]
        public string sDescription
        {
            get { return ((string)(this["sDescription"])); }
            set { this["sDescription"] = value; }
        }

        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("Enterprise")]
        public string sEnterprise
        {
            get { return ((string)(this["sEnterprise"])); }
            set { this["sEnterprise"] = value; }
        }

        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("Manufacturer")]
        public string sManufacturer
        {
            get { return ((string)(this["sManufacturer"])); }
            set { this["sManufacturer"] = value; }
        }

        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("Catalog Name")]
        public string sCatalogName
        {
            get { return ((string)(this["sCatalogName"])); }
            set { this["sCatalogName"] = value; }
        }

        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("Product Line")]
        public string sProductLine
        {
            get { return ((string)(this["sProductLine"])); }
            set { this["sProductLine"] = value; }
        }

        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("Quantities")]
        public string sQuantities
        {
            get { return ((string)(this["sQuantities"])); }
            set { this["sQuantities"] = value; }
        }

        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("Dev Comment")]
        public string sDevComment
        {
            get { return ((string)(this["sDevComment"])); }
            set { this["sDevComment"] = value; }
        }

        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("Enter new group name here.")]
        public string sNewGroup
        {
            get { return ((string)(this["sNewGroup"])); }
            set { this["sNewGroup"] = value; }
        }

        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("Dwg File")]
        public string sDwgFile
        {
            get { return ((string)(this["sDwgFile"])); }
            set { this["sDwgFile"] = value; }
        }

        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("Sif Files")]
        public string sSifFiles
        {
            get { return ((string)(this["sSifFiles"])); }
            set { this["sSifFiles"] = value; }
        }

        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("Cif Files")]
        public string sCifFiles
        {
            get { return ((string)(this["sCifFiles"])); }
            set { this["sCifFiles"] = value; }
        }

        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("Project Folders")]
        public string sPrjFolders
        {
            get { return ((string)(this["sPrjFolders"])); }
            set { this["sPrjFolders"] = value; }
        }

        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("Sot Files")]
        public string sSotFiles
        {
            get { return ((string)(this["sSotFiles"])); }
            set { this["sSotFiles"] = value; }
        }

        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("Dis Files")]
        public string sDisFiles
        {
            get { return ((string)(this["sDisFiles"])); }
            set { this["sDisFiles"] = value; }
        }

        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("Step 1: select the project symbols to replace.")]
        public string sReplacBlockStep1
        {
            get { return ((string)(this["sReplacBlockStep1"])); }
            set { this["sReplacBlockStep1"] = value; }
        }

        [global::System.Configuration.UserScopedSettingAttribute()]
        [global::System.Configuration.DefaultSettingValueAttribute("Step 2: select the project symbol or catalog part to replace them with.")]
        public string sReplaceBockStep2
        {
            get { return ((string)(this["sReplaceBockStep2"])); }
            set { this["sReplaceBockStep2"] = value; }
        }
    }
}
