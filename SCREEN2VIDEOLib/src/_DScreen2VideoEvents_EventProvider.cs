/*
 * Connects .NET code to a COM object's outgoing event interface: the constructor keeps the object
 * as a connection-point container, Init finds its connection point for one interface ID and starts
 * an empty sink-helper list, and Dispose runs finalization at once.
 */
namespace SCREEN2VIDEOLib {
    using System;
    using System.Reflection;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Collections;
    
    internal sealed partial class _DScreen2VideoEvents_EventProvider : _DScreen2VideoEvents_Event, IDisposable {
        
        private IConnectionPointContainer m_ConnectionPointContainer;
        
        private ArrayList m_aEventSinkHelpers;
        
        private IConnectionPoint m_ConnectionPoint;
        
        private void Init() {
            IConnectionPoint pConnectionPoint = null;
            Guid tmpGuid = new System.Guid(new byte[] {
                        98,
                        122,
                        136,
                        232,
                        194,
                        226,
                        183,
                        76,
                        170,
                        130,
                        89,
                        133,
                        167,
                        234,
                        91,
                        17});
            // A failing HRESULT here surfaces as an exception, leaving both fields unset.
            m_ConnectionPointContainer.FindConnectionPoint(ref tmpGuid, out pConnectionPoint);
            m_ConnectionPoint = pConnectionPoint;
            m_aEventSinkHelpers = new ArrayList();
        }
        
        public _DScreen2VideoEvents_EventProvider(object container) {
            // Throws if the object lacks IConnectionPointContainer; Init is not called, so other
            // fields stay null until it runs.
            m_ConnectionPointContainer = ((IConnectionPointContainer)(container));
        }
        
        public void Dispose() {
            // Runs the non-public Finalize through reflection, then suppresses it so the runtime
            // skips it later.
            GetType().GetMethod("Finalize", BindingFlags.Instance | BindingFlags.NonPublic).Invoke(this, null);
            GC.SuppressFinalize(this);
        }
    }
}
