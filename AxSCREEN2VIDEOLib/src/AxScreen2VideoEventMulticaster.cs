/*
 * Implements the SCREEN2VIDEOLib._DScreen2VideoEvents interface and keeps the AxScreen2Video
 * instance given at construction.
 */
namespace AxSCREEN2VIDEOLib {
    using System.Runtime.InteropServices;
    using System.Windows.Forms;
    using System.Drawing.Design;


    /// <summary>
    /// ClassInterfaceType.None makes COM generate no class interface, so COM callers reach this
    /// object only through the interfaces it implements.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public class AxScreen2VideoEventMulticaster : SCREEN2VIDEOLib._DScreen2VideoEvents {
        
        private AxScreen2Video parent;
        
        public AxScreen2VideoEventMulticaster(AxScreen2Video parent) {
            this.parent = parent;
        }
    }
}
