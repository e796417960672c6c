/*
 * Icon flag, hotspot coordinates and mask and color bitmap handles.
 */
using System;

namespace GMapEnhanced {
    public struct IconInfo {
        public bool fIcon;
        public int xHotspot;
        public int yHotspot;
        /// <summary>
        /// Handles are IntPtr so the struct keeps native pointer size.
        /// </summary>
        public IntPtr hbmMask;
        public IntPtr hbmColor;
    }
}
