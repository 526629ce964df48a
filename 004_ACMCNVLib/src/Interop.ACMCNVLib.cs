/*
 * Bridges a COM object's outgoing event interface to the .NET events ConvertSuccess and
 * ConvertFailure. Subscribing to either event looks up the connection point on the wrapped
 * container if it is not held yet, advises a fresh sink helper and records that sink with its
 * cookie. Both events share one connection point and one sink list, guarded by locking on the
 * instance. Unsubscribing unadvises the matching sink, and removing the last sink releases the
 * connection point so the next subscription looks it up again.
 */
#pragma warning disable 1591

namespace ACMCNVLib
{
    internal sealed partial class _DAcmcnvEvents_EventProvider : global::ACMCNVLib._DAcmcnvEvents_Event, System.IDisposable
    {
        private System.Runtime.InteropServices.ComTypes.IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Holds one sink per subscription across both events; it is null until the first
        /// subscription and again after the last removal.
        /// </summary>
        private System.Collections.ArrayList m_aEventSinkHelpers;
        private System.Runtime.InteropServices.ComTypes.IConnectionPoint m_ConnectionPoint;
        /// <summary>
        /// Needs the container set by the constructor; finds the connection point for the event
        /// interface identified by the GUID below and starts an empty sink list.
        /// </summary>
        private void Init()
        {
            System.Runtime.InteropServices.ComTypes.IConnectionPoint pCP = null;
            System.Guid eventsGuid = new System.Guid(new byte[] { 165, 140, 109, 113, 253, 85, 214, 17, 188, 34, 0, 96, 8, 223, 122, 236 });
            m_ConnectionPointContainer.FindConnectionPoint(ref eventsGuid, out pCP);
            m_ConnectionPoint = pCP;
            m_aEventSinkHelpers = new System.Collections.ArrayList();
        }

        public event global::ACMCNVLib._DAcmcnvEvents_ConvertSuccessEventHandler ConvertSuccess
        {
        add
        {
            lock (this)
            {
                // The connection point is null both before the first subscription and after the
                // last one was removed, so it is set up again on demand.
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                global::ACMCNVLib._DAcmcnvEvents_SinkHelper newSink = new global::ACMCNVLib._DAcmcnvEvents_SinkHelper();
                int cookie = 0;
                // Each subscription gets its own sink and cookie, so adding the same handler twice
                // advises the connection point twice.
                m_ConnectionPoint.Advise(newSink, out cookie);
                newSink.m_dwCookie = cookie;
                newSink.m_ConvertSuccessDelegate = value;
                m_aEventSinkHelpers.Add(newSink);
            }
        }

        remove
        {
            lock (this)
            {
                // With no sinks yet, removing a handler does nothing.
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    // The count is taken before removal: with two sinks, removing one keeps the
                    // connection point, and with one sink the release below runs.
                    for (int index = 0; index < count; index++)
                    {
                        global::ACMCNVLib._DAcmcnvEvents_SinkHelper s = (global::ACMCNVLib._DAcmcnvEvents_SinkHelper)m_aEventSinkHelpers[index];
                        // Only sinks carrying a success delegate can match, so a failure
                        // subscription with an equal delegate is left alone.
                        if ((s.m_ConvertSuccessDelegate != null) && s.m_ConvertSuccessDelegate.Equals(value))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(s.m_dwCookie);
                            if (count == 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            // Stops at the first match, so a handler added twice needs two
                            // removals.
                            break;
                        }
                    }
                }
            }
        }
        }

        public event global::ACMCNVLib._DAcmcnvEvents_ConvertFailureEventHandler ConvertFailure
        {
        add
        {
            lock (this)
            {
                if (m_ConnectionPoint == null)
                {
                    Init();
                }
                global::ACMCNVLib._DAcmcnvEvents_SinkHelper newSink = new global::ACMCNVLib._DAcmcnvEvents_SinkHelper();
                int cookie = 0;
                m_ConnectionPoint.Advise(newSink, out cookie);
                newSink.m_dwCookie = cookie;
                newSink.m_ConvertFailureDelegate = value;
                m_aEventSinkHelpers.Add(newSink);
            }
        }

        remove
        {
            lock (this)
            {
                if (m_aEventSinkHelpers != null)
                {
                    int count = m_aEventSinkHelpers.Count;
                    for (int index = 0; index < count; index++)
                    {
                        global::ACMCNVLib._DAcmcnvEvents_SinkHelper  s = (global::ACMCNVLib._DAcmcnvEvents_SinkHelper)m_aEventSinkHelpers[index];
                        // Mirrors the success removal but matches only each sink's failure
                        // delegate.
                        if ((s.m_ConvertFailureDelegate != null) && s.m_ConvertFailureDelegate.Equals(value))
                        {
                            m_aEventSinkHelpers.RemoveAt(index);
                            m_ConnectionPoint.Unadvise(s.m_dwCookie);
                            if (count == 1)
                            {
                                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
                                m_ConnectionPoint = null;
                                m_aEventSinkHelpers = null;
                            }
                            break;
                        }
                    }
                }
            }
        }
        }

        public _DAcmcnvEvents_EventProvider(object container)
        {
            // A container that does not implement IConnectionPointContainer fails this cast; no
            // lookup happens until the first subscription.
            m_ConnectionPointContainer = (System.Runtime.InteropServices.ComTypes.IConnectionPointContainer)container;
        }

        public void Dispose()
        {
            // Runs finalization through reflection, then stops the runtime from finalizing this
            // instance again.
            typeof(object).GetMethod("Finalize", System.Reflection.BindingFlags.Instance | System.Reflection.BindingFlags.NonPublic).Invoke(this, null);
            System.GC.SuppressFinalize(this);
        }
    }
}
#pragma warning restore 1591
