namespace GMapEnhanced.Properties {
    
    
    /// <summary>
    ///   A strongly-typed resource class, for looking up localized strings, etc.
    /// </summary>
    [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
    [global::System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
    internal class Resources {
        
        private static global::System.Resources.ResourceManager resourceMan;
        
        private static global::System.Globalization.CultureInfo resourceCulture;
        
        internal Resources() {
        }
        
        /// <summary>
        ///   Returns the cached ResourceManager instance used by this class.
        /// </summary>
        internal static global::System.Resources.ResourceManager ResourceManager {
            get {
                if (object.ReferenceEquals(resourceMan, null)) {
                    resourceMan = new global::System.Resources.ResourceManager("GMapEnhanced.Properties.Resources", typeof(Resources).Assembly);
                }
                return resourceMan;
            }
        }
        
        internal static global::System.Drawing.Bitmap MoveBlack16 {
            get {
                return ((global::System.Drawing.Bitmap)(ResourceManager.GetObject("MoveBlack16", resourceCulture)));
            }
        }
        
        internal static global::System.Drawing.Bitmap Cursor_Rotate24 {
            get {
                return ((global::System.Drawing.Bitmap)(ResourceManager.GetObject("Cursor_Rotate24", resourceCulture)));
            }
        }
    }
}
