#pragma warning disable CS1591

namespace XCRYPTLib
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    ///   <para>Wrapper class for COM class Xcrypt.</para>
    /// </summary>
    [ComSourceInterfaces("XCRYPTLib._DXcryptEvents\0\0")]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("B0968CE2-62B8-43AF-84EE-242316E92D69")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl)]
    [ComImport()]
    public class XcryptClass :
        _DXcrypt,
        Xcrypt,
        _DXcryptEvents_Event
    {
        [DispId(1)]
        public virtual extern string StreamInput { get; set; }

        [DispId(2)]
        public virtual extern string StreamOutput { get; set; }

        [DispId(3)]
        public virtual extern string Key { get; set; }

        [DispId(4)]
        public virtual extern string Validate { get; set; }

        /// <summary>
        ///   <para>Implements COM interface
        ///   _DXcrypt.StreamDecrypt</para>
        /// </summary>
        /// <returns>
        ///   <para>A System.Boolean representing the COM retval.</para>
        /// </returns>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(11)]
        public virtual extern bool StreamDecrypt();
        
        /// <summary>
        ///   <para>Implements COM interface
        ///   _DXcrypt.StreamEncrypt</para>
        /// </summary>
        /// <returns>
        ///   <para>A System.Boolean representing the COM retval.</para>
        /// </returns>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(12)]
        public virtual extern bool StreamEncrypt();
        
        /// <summary>
        ///   <para>Implements COM interface
        ///   _DXcrypt.BufferDecrypt</para>
        /// </summary>
        /// <returns>
        ///   <para>A System.Boolean representing the COM retval.</para>
        /// </returns>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(13)]
        public virtual extern bool BufferDecrypt();
        
        /// <summary>
        ///   <para>Implements COM interface
        ///   _DXcrypt.BufferEncrypt</para>
        /// </summary>
        /// <returns>
        ///   <para>A System.Boolean representing the COM retval.</para>
        /// </returns>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(14)]
        public virtual extern bool BufferEncrypt();
        
        /// <summary>
        ///   <para>Implements COM interface
        ///   _DXcrypt.GenInfo</para>
        /// </summary>
        /// <returns>
        ///   <para>A System.Boolean representing the COM retval.</para>
        /// </returns>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(15)]
        public virtual extern bool GenInfo();
        
        /// <summary>
        ///   <para>Implements COM interface
        ///   _DXcrypt.SetInfo</para>
        /// </summary>
        /// <returns>
        ///   <para>A System.Boolean representing the COM retval.</para>
        /// </returns>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(16)]
        public virtual extern bool SetInfo();
        
        /// <summary>
        ///   <para>Implements COM interface
        ///   _DXcrypt.Reset</para>
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(17)]
        public virtual extern void Reset();
        
        /// <summary>
        ///   <para>Implements COM interface
        ///   _DXcrypt.AboutBox</para>
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-552)]
        public virtual extern void AboutBox();
    }
    
    /// <summary>
    ///   <para>Dispatch interface of COM class Xcrypt.</para>
    /// </summary>
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    [Guid("5698956F-BEC2-43AB-9DA7-1890703C02C4")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface _DXcrypt
    {
        [DispId(1)]
        string StreamInput { get; set; }

        [DispId(2)]
        string StreamOutput { get; set; }

        [DispId(3)]
        string Key { get; set; }

        [DispId(4)]
        string Validate { get; set; }

        /// <summary>
        ///   <para>Implements COM interface
        ///   _DXcrypt.StreamDecrypt</para>
        /// </summary>
        /// <returns>
        ///   <para>A System.Boolean representing the COM retval.</para>
        /// </returns>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(11)]
        bool StreamDecrypt();
        
        /// <summary>
        ///   <para>Implements COM interface
        ///   _DXcrypt.StreamEncrypt</para>
        /// </summary>
        /// <returns>
        ///   <para>A System.Boolean representing the COM retval.</para>
        /// </returns>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(12)]
        bool StreamEncrypt();
        
        /// <summary>
        ///   <para>Implements COM interface
        ///   _DXcrypt.BufferDecrypt</para>
        /// </summary>
        /// <returns>
        ///   <para>A System.Boolean representing the COM retval.</para>
        /// </returns>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(13)]
        bool BufferDecrypt();
        
        /// <summary>
        ///   <para>Implements COM interface
        ///   _DXcrypt.BufferEncrypt</para>
        /// </summary>
        /// <returns>
        ///   <para>A System.Boolean representing the COM retval.</para>
        /// </returns>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(14)]
        bool BufferEncrypt();
        
        /// <summary>
        ///   <para>Implements COM interface
        ///   _DXcrypt.GenInfo</para>
        /// </summary>
        /// <returns>
        ///   <para>A System.Boolean representing the COM retval.</para>
        /// </returns>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(15)]
        bool GenInfo();
        
        /// <summary>
        ///   <para>Implements COM interface
        ///   _DXcrypt.SetInfo</para>
        /// </summary>
        /// <returns>
        ///   <para>A System.Boolean representing the COM retval.</para>
        /// </returns>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(16)]
        bool SetInfo();
        
        /// <summary>
        ///   <para>Implements COM interface
        ///   _DXcrypt.Reset</para>
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(17)]
        void Reset();
        
        /// <summary>
        ///   <para>Implements COM interface
        ///   _DXcrypt.AboutBox</para>
        /// </summary>
        [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
        [DispId(-552)]
        void AboutBox();
    }
    
    /// <summary>
    ///   <para>Implement this interface to connect event handlers to COM events.</para>
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class _DXcryptEvents_SinkHelper :
        _DXcryptEvents
    {
        /// <summary>
        /// This field is public so code outside the sink can store and read the value, while the
        /// internal constructor means only this assembly can create the sink. It holds zero from
        /// construction until something assigns it, so any code reading it has to treat zero as
        /// "not set" rather than as a real value.
        /// </summary>
        public int m_dwCookie;
        
        /// <summary>
        ///   <para>Creates a new instance of the _DXcryptEvents_SinkHelper class.</para>
        /// </summary>
        internal _DXcryptEvents_SinkHelper()
        {
            // Sets the field to zero explicitly, the same value an int field gets by default, so a
            // freshly created sink always starts in the unset state.
            m_dwCookie = 0;
        }
    }

    /// <summary>
    /// The coclass interface of the XCRYPT control.
    /// </summary>
    [ComImport()]
    [Guid("5698956F-BEC2-43AB-9DA7-1890703C02C4")]
    [CoClass(typeof(XcryptClass))]
    public interface Xcrypt : _DXcrypt, _DXcryptEvents_Event
    {
    }

    /// <summary>
    /// The control's event source (the GUID the event provider connects to); it declares no events.
    /// </summary>
    [ComImport()]
    [Guid("23BD3101-4A7E-4907-B556-0E6A20BA8786")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    public interface _DXcryptEvents
    {
    }

    [ComVisible(false)]
    [ComEventInterface(typeof(_DXcryptEvents), typeof(_DXcryptEvents_EventProvider))]
    public interface _DXcryptEvents_Event
    {
    }
}
