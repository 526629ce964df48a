/*
 * Links to a COM object's event connection point. The constructor keeps the object as a connection
 * point container; Init then looks up the connection point for a fixed interface GUID and starts
 * an empty sink helper list.
 */
namespace XCRYPTLib {
    using System.Runtime.InteropServices;
    
    
    internal sealed partial class _DXcryptEvents_EventProvider : _DXcryptEvents_Event, System.IDisposable {

        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;

        private System.Collections.ArrayList m_aEventSinkHelpers;

        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;

        private void Init() {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint tmp = null;
            System.Guid tmp2;
            byte[] guidBytes = new byte[] {
                1, 49, 189, 35, 126, 74, 7, 73,
                181, 86, 14, 106, 32, 186, 135, 134 };
            tmp2 = new System.Guid(guidBytes);
            // FindConnectionPoint returns the matching connection point through tmp, which is then
            // kept in m_ConnectionPoint.
            m_ConnectionPointContainer.FindConnectionPoint(ref tmp2, out tmp);
            m_ConnectionPoint = ((System.Runtime.InteropServices.ComTypes.IConnectionPoint)(tmp));
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        public _DXcryptEvents_EventProvider(object container) {
            // The cast throws InvalidCastException if container lacks IConnectionPointContainer;
            // Init is not called here.
            m_ConnectionPointContainer = ((System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)(container));
        }

        public void Dispose() {
            typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            // Suppressing finalization stops the garbage collector from running this cleanup a
            // second time.
            System.GC.SuppressFinalize(this);
        }
    }
}
