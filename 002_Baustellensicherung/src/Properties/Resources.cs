// Stands in for the resource class that Visual Studio generates from Resources.resx; the images
// there are blank placeholders.
namespace Baustellensicherung.Properties
{
    /// <summary>
    /// Serves the program's embedded resources by name. Each property asks one shared
    /// ResourceManager for the entry under its own name and casts the result. Two entries come back
    /// as byte arrays, and the rest come back as bitmaps through GetBitmap. The manager is built on
    /// the first property read and reused for every read after it, while the entries themselves are
    /// looked up again on each access.
    /// </summary>
    internal static class Resources
    {
        /// <summary>
        /// Null until ResourceManager is first read; it is assigned there once and never cleared.
        /// </summary>
        private static global::System.Resources.ResourceManager resourceMan;

        internal static global::System.Resources.ResourceManager ResourceManager
        {
            get
            {
                // The manager is created lazily, so a run that reads no resource never builds one.
                if (resourceMan == null)
                {
                    // The base name must match the embedded resources stream in this class's own
                    // assembly. If it does not match, the first GetObject call throws
                    // MissingManifestResourceException rather than returning null.
                    resourceMan = new global::System.Resources.ResourceManager("Baustellensicherung.Properties.Resources", typeof(Resources).Assembly);
                }
                return resourceMan;
            }
        }

        /// <summary>
        /// Shared by every image property. The lookup uses the current UI culture, because no
        /// culture is passed to GetObject.
        /// </summary>
        private static global::System.Drawing.Bitmap GetBitmap(string name)
        {
            // GetObject returns null when no entry has the name, and casting null gives null, so a
            // missing image comes back as null without an exception. An entry of another type
            // throws InvalidCastException here.
            return (global::System.Drawing.Bitmap)ResourceManager.GetObject(name);
        }

        /// <summary>
        /// Cast straight to byte[] instead of going through GetBitmap, because this entry is stored
        /// as raw bytes. A missing entry yields null, and an entry of another type throws on the
        /// cast.
        /// </summary>
        internal static byte[] AGB_20170501 => (byte[])ResourceManager.GetObject("AGB_20170501");
        /// <summary>
        /// Also returned as raw bytes. Whatever object the caller builds from them is not made
        /// here.
        /// </summary>
        internal static byte[] ZoomCursor => (byte[])ResourceManager.GetObject("ZoomCursor");
        /// <summary>
        /// Each property passes a string equal to its own name. Renaming the property or the
        /// resource entry on one side only makes the property return null.
        /// </summary>
        internal static global::System.Drawing.Bitmap ABSIcon32 => GetBitmap("ABSIcon32");
        internal static global::System.Drawing.Bitmap AGBs => GetBitmap("AGBs");
        internal static global::System.Drawing.Bitmap Address16 => GetBitmap("Address16");
        internal static global::System.Drawing.Bitmap AllgemeineDaten48 => GetBitmap("AllgemeineDaten48");
        internal static global::System.Drawing.Bitmap AndereGefahren24 => GetBitmap("AndereGefahren24");
        internal static global::System.Drawing.Bitmap BauarbeitenEnde400 => GetBitmap("BauarbeitenEnde400");
        internal static global::System.Drawing.Bitmap BauarbeitenEndeDelete32 => GetBitmap("BauarbeitenEndeDelete32");
        internal static global::System.Drawing.Bitmap Baufeldpreview => GetBitmap("Baufeldpreview");
        internal static global::System.Drawing.Bitmap Baustelle32 => GetBitmap("Baustelle32");
        internal static global::System.Drawing.Bitmap Baustelle400 => GetBitmap("Baustelle400");
        internal static global::System.Drawing.Bitmap BaustelleDelete32 => GetBitmap("BaustelleDelete32");
        internal static global::System.Drawing.Bitmap BaustelleEnde32 => GetBitmap("BaustelleEnde32");
        internal static global::System.Drawing.Bitmap Colors16 => GetBitmap("Colors16");
        internal static global::System.Drawing.Bitmap CreateBescheid48 => GetBitmap("CreateBescheid48");
        internal static global::System.Drawing.Bitmap Edit16 => GetBitmap("Edit16");
        /// <summary>
        /// Like every image property, this performs a new lookup on each read rather than caching
        /// the bitmap. Callers that need the image repeatedly can hold the returned object
        /// themselves.
        /// </summary>
        internal static global::System.Drawing.Bitmap FSV_Logo_458_71 => GetBitmap("FSV_Logo_458_71");
        internal static global::System.Drawing.Bitmap FSV_Logo_Header => GetBitmap("FSV_Logo_Header");
        internal static global::System.Drawing.Bitmap Help16 => GetBitmap("Help16");
        internal static global::System.Drawing.Bitmap Info16 => GetBitmap("Info16");
        internal static global::System.Drawing.Bitmap Insert_GPSPoint16 => GetBitmap("Insert_GPSPoint16");
        internal static global::System.Drawing.Bitmap Link16 => GetBitmap("Link16");
        internal static global::System.Drawing.Bitmap LoadDB16 => GetBitmap("LoadDB16");
        internal static global::System.Drawing.Bitmap Map48 => GetBitmap("Map48");
        internal static global::System.Drawing.Bitmap MapRectangle32 => GetBitmap("MapRectangle32");
        internal static global::System.Drawing.Bitmap NewFile16 => GetBitmap("NewFile16");
        internal static global::System.Drawing.Bitmap Querrinne24 => GetBitmap("Querrinne24");
        internal static global::System.Drawing.Bitmap Regelplan48_2 => GetBitmap("Regelplan48_2");
        internal static global::System.Drawing.Bitmap Save161 => GetBitmap("Save161");
        internal static global::System.Drawing.Bitmap Save24 => GetBitmap("Save24");
        internal static global::System.Drawing.Bitmap SaveAs16 => GetBitmap("SaveAs16");
        internal static global::System.Drawing.Bitmap SaveDB16 => GetBitmap("SaveDB16");
        internal static global::System.Drawing.Bitmap Schleudergefahr24 => GetBitmap("Schleudergefahr24");
        internal static global::System.Drawing.Bitmap Search16 => GetBitmap("Search16");
        internal static global::System.Drawing.Bitmap SetScale16 => GetBitmap("SetScale16");
        internal static global::System.Drawing.Bitmap Steinschlag24 => GetBitmap("Steinschlag24");
        internal static global::System.Drawing.Bitmap Text16 => GetBitmap("Text16");
        internal static global::System.Drawing.Bitmap Undo16 => GetBitmap("Undo16");
        internal static global::System.Drawing.Bitmap Warning24 => GetBitmap("Warning24");
        /// <summary>
        /// The lookup is case-sensitive, because IgnoreCase on the manager is left false. The
        /// lowercase name here must therefore match the entry exactly.
        /// </summary>
        internal static global::System.Drawing.Bitmap delete16x16 => GetBitmap("delete16x16");
        internal static global::System.Drawing.Bitmap picArchive16 => GetBitmap("picArchive16");
        internal static global::System.Drawing.Bitmap picBook32 => GetBitmap("picBook32");
        internal static global::System.Drawing.Bitmap picBookOpen16 => GetBitmap("picBookOpen16");
        internal static global::System.Drawing.Bitmap picDocument16 => GetBitmap("picDocument16");
        internal static global::System.Drawing.Bitmap picEisenbahn32 => GetBitmap("picEisenbahn32");
        internal static global::System.Drawing.Bitmap picEmployees16 => GetBitmap("picEmployees16");
        internal static global::System.Drawing.Bitmap picFirewallHelp32 => GetBitmap("picFirewallHelp32");
        internal static global::System.Drawing.Bitmap picFirewallInternet32 => GetBitmap("picFirewallInternet32");
        internal static global::System.Drawing.Bitmap picHelp16 => GetBitmap("picHelp16");
        internal static global::System.Drawing.Bitmap picInfo16 => GetBitmap("picInfo16");
        internal static global::System.Drawing.Bitmap picMail16 => GetBitmap("picMail16");
        internal static global::System.Drawing.Bitmap picNews16 => GetBitmap("picNews16");
        internal static global::System.Drawing.Bitmap picOrganisation32 => GetBitmap("picOrganisation32");
        internal static global::System.Drawing.Bitmap picProtectOk32 => GetBitmap("picProtectOk32");
        internal static global::System.Drawing.Bitmap picRoad32 => GetBitmap("picRoad32");
        internal static global::System.Drawing.Bitmap picServerOk32 => GetBitmap("picServerOk32");
        internal static global::System.Drawing.Bitmap picShoppingCart16 => GetBitmap("picShoppingCart16");
        internal static global::System.Drawing.Bitmap picTools32 => GetBitmap("picTools32");
        internal static global::System.Drawing.Bitmap picWebPage16 => GetBitmap("picWebPage16");
        /// <summary>
        /// Spelled in lowercase to match its entry name, for the same case-sensitive lookup.
        /// Changing the casing of only the property or only the string would make this property
        /// return null.
        /// </summary>
        internal static global::System.Drawing.Bitmap zoom_in => GetBitmap("zoom_in");
        /// <summary>
        /// This is the last entry. A new image needs a matching entry in the resources and a
        /// property here whose string equals that entry's name.
        /// </summary>
        internal static global::System.Drawing.Bitmap zoom_out => GetBitmap("zoom_out");
    }
}
