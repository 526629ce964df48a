/*
 * Tracks event sinks against one connection point of a COM object. The constructor only stores the
 * container, Init looks up the connection point and creates the sink list, and Dispose runs
 * finalization at once.
 */
namespace GDTrdWizard {
    using System.Collections;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    
    
    internal sealed partial class __GDTrd4_EventProvider : __GDTrd4_Event, System.IDisposable {
        private IConnectionPointContainer m_ConnectionPointContainer;
        
        private ArrayList m_aEventSinkHelpers;
        
        private IConnectionPoint m_ConnectionPoint;
        
        private void Init() {
            IConnectionPoint pCP = null;
            // Interface id of the event source whose connection point is requested.
            System.Guid g = new System.Guid(new byte[] { 71, 124, 84, 134, 61, 93, 151, 71, 145, 62, 103, 52, 224, 230, 135, 16 });
            this.m_ConnectionPointContainer.FindConnectionPoint(ref g, out pCP);
            this.m_ConnectionPoint = pCP;
            this.m_aEventSinkHelpers = new ArrayList();
        }
        
        /// <summary>
        /// The cast throws InvalidCastException if container is not an IConnectionPointContainer.
        /// The other fields stay null until Init runs.
        /// </summary>
        public __GDTrd4_EventProvider(object container) {
            this.m_ConnectionPointContainer = ((IConnectionPointContainer)(container));
        }
        
        public void Dispose() {
            // Runs Finalize through reflection on this instance, then stops the garbage collector
            // from calling it later.
            typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            System.GC.SuppressFinalize(this);
        }
    }
}
