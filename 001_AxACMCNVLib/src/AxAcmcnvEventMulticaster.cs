/*
 * Receives COM events from the converter control through the _DAcmcnvEvents sink, wraps each
 * call's arguments in an event object and forwards it to the owning AxAcmcnv, which is passed as
 * sender.
 */
#pragma warning disable 1591

namespace AxACMCNVLib {
    
    
    /// <summary>
    /// COM clients see only the implemented event interface, with no generated class interface.
    /// </summary>
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AxAcmcnvEventMulticaster : ACMCNVLib._DAcmcnvEvents {
        
        /// <summary>
        /// Set once by the constructor; every forwarded event is raised on it.
        /// </summary>
        private AxACMCNVLib.AxAcmcnv parent;
        public AxAcmcnvEventMulticaster(AxACMCNVLib.AxAcmcnv parent) {
            this.parent = parent;
        }
        public virtual void ConvertSuccess(string source, string destination, int nUID) {
            AxACMCNVLib._DAcmcnvEvents_ConvertSuccessEvent e = new AxACMCNVLib._DAcmcnvEvents_ConvertSuccessEvent(source, destination, nUID);
            this.parent.RaiseOnConvertSuccess(this.parent, e);
        }
        
        /// <summary>
        /// The short reason code is passed through unchanged.
        /// </summary>
        public virtual void ConvertFailure(string source, string destination, short reason, int nUID) {
            AxACMCNVLib._DAcmcnvEvents_ConvertFailureEvent e = new AxACMCNVLib._DAcmcnvEvents_ConvertFailureEvent(source, destination, reason, nUID);
            this.parent.RaiseOnConvertFailure(this.parent, e);
        }
    }
}
#pragma warning restore 1591
