namespace Autodesk.iLogic.Exec.Properties {
    /// <summary>
    ///   A strongly-typed resource class, for looking up localized strings, etc.
    /// </summary>
    internal class Resources {
        private static global::System.Resources.ResourceManager resourceMan;

        internal static global::System.Resources.ResourceManager ResourceManager {
            get {
                if (object.ReferenceEquals(resourceMan, null)) {
                    resourceMan = new global::System.Resources.ResourceManager("Autodesk.iLogic.Exec.Properties.Resources", typeof(Resources).Assembly);
                }
                return resourceMan;
            }
        }

        internal static global::System.Globalization.CultureInfo Culture { get; set; }

        /// <summary>
        ///   Looks up a localized string similar to Error on line {0} : {1}.
        /// </summary>
        internal static string ErrorOnLine_Format {
            get { return ResourceManager.GetString("ErrorOnLine_Format", Culture); }
        }

        /// <summary>
        ///   Looks up a localized string similar to Warning on line {0} : {1}.
        /// </summary>
        internal static string WarningOnLine_Format {
            get { return ResourceManager.GetString("WarningOnLine_Format", Culture); }
        }
    }
}
