/*
 * Sink object for the COM event interface; ClassInterfaceType.None exposes only that implemented
 * interface to COM.
 */
namespace SCREEN2VIDEOLib {
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Runtime.CompilerServices;
    
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class _DScreen2VideoEvents_SinkHelper : _DScreen2VideoEvents {
        
        /// <summary>
        /// Starts at zero; public so callers can store a cookie.
        /// </summary>
        public int m_dwCookie;
        
        internal _DScreen2VideoEvents_SinkHelper() {
            m_dwCookie = 0;
        }
    }
}
