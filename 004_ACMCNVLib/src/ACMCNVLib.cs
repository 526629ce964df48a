namespace ACMCNVLib
{
    [global::System.Runtime.InteropServices.ComImport]
    [global::System.Runtime.InteropServices.InterfaceType(global::System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [global::System.Runtime.InteropServices.Guid("716D8CA5-55FD-11D6-BC22-006008DF7AEC")]
    [global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    public interface _DAcmcnvEvents
    {
        /// <summary>
        /// The DispIds here must match the component's event source exactly. Events are dispatched
        /// by number, so a mismatch sends a call to the wrong handler or to none.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(1)]
        void ConvertSuccess([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string Source, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string Destination, int nUID);

        /// <summary>
        /// Reason arrives as a 16-bit short, not an int. Changing the type breaks IDispatch
        /// argument marshalling for this event.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(2)]
        void ConvertFailure([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string Source, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string Destination, short Reason, int nUID);
    }

    [global::System.Runtime.InteropServices.ComImport]
    [global::System.Runtime.InteropServices.InterfaceType(global::System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [global::System.Runtime.InteropServices.Guid("716D8CA4-55FD-11D6-BC22-006008DF7AEC")]
    [global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable | global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public interface _DAcmcnv
    {
        /// <summary>
        /// DispId 17 has to stay in step with the class method below, because calls go through
        /// IDispatch by this number.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(17)]
        int Convert(int nUID);

        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(18)]
        int GetFormat();

        [global::System.Runtime.InteropServices.DispId(1)]
        string DestFile { get; set; }

        [global::System.Runtime.InteropServices.DispId(2)]
        int ParenthWnd { get; set; }

        [global::System.Runtime.InteropServices.DispId(3)]
        bool LowPriority { get; set; }

        [global::System.Runtime.InteropServices.DispId(4)]
        string FormatText { get; set; }

        [global::System.Runtime.InteropServices.DispId(5)]
        string SourceFile { get; set; }

        [global::System.Runtime.InteropServices.DispId(6)]
        short nChannels { get; set; }

        [global::System.Runtime.InteropServices.DispId(7)]
        int nSamplesPerSec { get; set; }

        [global::System.Runtime.InteropServices.DispId(8)]
        short snChannels { get; set; }

        [global::System.Runtime.InteropServices.DispId(9)]
        int snSamplesPerSec { get; set; }

        [global::System.Runtime.InteropServices.DispId(10)]
        short swBitsPerSample { get; set; }

        [global::System.Runtime.InteropServices.DispId(11)]
        short swFormatTag { get; set; }

        [global::System.Runtime.InteropServices.DispId(12)]
        short wBitsPerSample { get; set; }

        [global::System.Runtime.InteropServices.DispId(13)]
        short wFormatTag { get; set; }

        [global::System.Runtime.InteropServices.DispId(14)]
        short nBlockAlign { get; set; }

        [global::System.Runtime.InteropServices.DispId(15)]
        int nAvgBytesPerSec { get; set; }

        [global::System.Runtime.InteropServices.DispId(16)]
        short cbsize { get; set; }
    }

    [global::System.Runtime.InteropServices.ComImport]
    [global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate | global::System.Runtime.InteropServices.TypeLibTypeFlags.FLicensed | global::System.Runtime.InteropServices.TypeLibTypeFlags.FControl)]
    [global::System.Runtime.InteropServices.Guid("716D8CA6-55FD-11D6-BC22-006008DF7AEC")]
    [global::System.Runtime.InteropServices.ClassInterface(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.ComSourceInterfaces("ACMCNVLib._DAcmcnvEvents\0\0")]
    public class AcmcnvClass : _DAcmcnv, Acmcnv, _DAcmcnvEvents_Event
    {
        /// <summary>
        /// The extern body is supplied by the COM runtime. nUID is the job number that later comes
        /// back in ConvertSuccess or ConvertFailure, which lets a handler match results to jobs.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(17)]
        public virtual extern int Convert(int nUID);

        [global::System.Runtime.CompilerServices.MethodImpl(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispId(18)]
        public virtual extern int GetFormat();

        public virtual extern event _DAcmcnvEvents_ConvertSuccessEventHandler ConvertSuccess;

        public virtual extern event _DAcmcnvEvents_ConvertFailureEventHandler ConvertFailure;

        [global::System.Runtime.InteropServices.DispId(1)]
        public virtual extern string DestFile { get; set; }

        [global::System.Runtime.InteropServices.DispId(2)]
        public virtual extern int ParenthWnd { get; set; }

        [global::System.Runtime.InteropServices.DispId(3)]
        public virtual extern bool LowPriority { get; set; }

        [global::System.Runtime.InteropServices.DispId(4)]
        public virtual extern string FormatText { get; set; }

        [global::System.Runtime.InteropServices.DispId(5)]
        public virtual extern string SourceFile { get; set; }

        [global::System.Runtime.InteropServices.DispId(6)]
        public virtual extern short nChannels { get; set; }

        [global::System.Runtime.InteropServices.DispId(7)]
        public virtual extern int nSamplesPerSec { get; set; }

        [global::System.Runtime.InteropServices.DispId(8)]
        public virtual extern short snChannels { get; set; }

        [global::System.Runtime.InteropServices.DispId(9)]
        public virtual extern int snSamplesPerSec { get; set; }

        [global::System.Runtime.InteropServices.DispId(10)]
        public virtual extern short swBitsPerSample { get; set; }

        [global::System.Runtime.InteropServices.DispId(11)]
        public virtual extern short swFormatTag { get; set; }

        [global::System.Runtime.InteropServices.DispId(12)]
        public virtual extern short wBitsPerSample { get; set; }

        [global::System.Runtime.InteropServices.DispId(13)]
        public virtual extern short wFormatTag { get; set; }

        [global::System.Runtime.InteropServices.DispId(14)]
        public virtual extern short nBlockAlign { get; set; }

        [global::System.Runtime.InteropServices.DispId(15)]
        public virtual extern int nAvgBytesPerSec { get; set; }

        [global::System.Runtime.InteropServices.DispId(16)]
        public virtual extern short cbsize { get; set; }
    }

    [global::System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DAcmcnvEvents_ConvertSuccessEventHandler([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string Source, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string Destination, int nUID);

    [global::System.Runtime.InteropServices.ComVisible(false)]
    public delegate void _DAcmcnvEvents_ConvertFailureEventHandler([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string Source, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string Destination, short Reason, int nUID);

    [global::System.Runtime.InteropServices.TypeLibType(global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    [global::System.Runtime.InteropServices.ClassInterface(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    public sealed class _DAcmcnvEvents_SinkHelper : _DAcmcnvEvents
    {
        public _DAcmcnvEvents_ConvertSuccessEventHandler m_ConvertSuccessDelegate;

        public _DAcmcnvEvents_ConvertFailureEventHandler m_ConvertFailureDelegate;

        /// <summary>
        /// Holds the connection-point cookie for this sink. Zero means not yet advised, so
        /// unadvising has to use the stored value, not a fresh one.
        /// </summary>
        public int m_dwCookie;

        public void ConvertSuccess(string a, string b, int c)
        {
            // Copying the field to a local first means a concurrent unsubscribe cannot null it
            // between the check and the call. Without a handler the event is silently dropped.
            _DAcmcnvEvents_ConvertSuccessEventHandler convertSuccessDelegate = this.m_ConvertSuccessDelegate;
            if (convertSuccessDelegate != null)
            {
                convertSuccessDelegate.Invoke(a, b, c);
            }
        }

        public void ConvertFailure(string a, string b, short c, int d)
        {
            // Same local copy as the success path, so a handler removed on another thread cannot
            // cause a null call. A failure with no subscriber is ignored.
            _DAcmcnvEvents_ConvertFailureEventHandler convertFailureDelegate = this.m_ConvertFailureDelegate;
            if (convertFailureDelegate != null)
            {
                convertFailureDelegate.Invoke(a, b, c, d);
            }
        }

        /// <summary>
        /// The internal constructor limits creation to this assembly's event glue, and every
        /// instance starts with no handlers and no cookie.
        /// </summary>
        internal _DAcmcnvEvents_SinkHelper()
        {
            this.m_dwCookie = 0;
            this.m_ConvertSuccessDelegate = null;
            this.m_ConvertFailureDelegate = null;
        }
    }

    /// <summary>
    /// The coclass interface: what a caller holds when it creates the control by its class.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImport]
    [global::System.Runtime.InteropServices.Guid("716D8CA4-55FD-11D6-BC22-006008DF7AEC")]
    [global::System.Runtime.InteropServices.CoClass(typeof(AcmcnvClass))]
    public interface Acmcnv : _DAcmcnv, _DAcmcnvEvents_Event
    {
    }

    /// <summary>
    /// The events of _DAcmcnvEvents as .NET events, added and removed through the event provider.
    /// </summary>
    [global::System.Runtime.InteropServices.ComVisible(false)]
    [global::System.Runtime.InteropServices.ComEventInterface(typeof(_DAcmcnvEvents), typeof(_DAcmcnvEvents_EventProvider))]
    public interface _DAcmcnvEvents_Event
    {
        event _DAcmcnvEvents_ConvertSuccessEventHandler ConvertSuccess;

        event _DAcmcnvEvents_ConvertFailureEventHandler ConvertFailure;
    }
}
