/*
 * Declares the COM interop surface for a control: a dual interface with two methods, a coclass
 * that the runtime creates when code instantiates interface GDTrd4, and an event source interface
 * with no events. The class methods have no bodies, so each call goes through COM to the control,
 * matched by the DispId shown.
 */
namespace GDTrdWizard
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Names the event source interface by its full managed name. The list is null-delimited, and
    /// the trailing pair of nulls ends it.
    /// </summary>
    [ComSourceInterfaces("GDTrdWizard.__GDTrd4\0\0")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [Guid("26437619-591A-4E4F-A8B9-0D93F58655E9")]
    [ComImport()]
    public class GDTrd4Class : _GDTrd4, GDTrd4, __GDTrd4_Event {
        
        /// <summary>
        /// Uses the same DispId as _GDTrd4.UpdateTree, so both call routes reach one member of the
        /// control.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809348)]
        public virtual extern void UpdateTree();
        /// <summary>
        /// objTmpNode is passed in both directions, so whatever reference the control sets is
        /// marshaled back to the caller.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809349)]
        public virtual extern void AddTreeNode(
            [In, Out, MarshalAs(UnmanagedType.Interface)] ref MSComctlLib.Node objTmpNode);
    }
    
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    public sealed class __GDTrd4_SinkHelper : __GDTrd4 {
        /// <summary>
        /// Starts at zero, and the constructor is internal, so only this assembly creates sink
        /// instances.
        /// </summary>
        public int m_dwCookie;
        internal __GDTrd4_SinkHelper() {
            this.m_dwCookie = 0;
        }
    }
    
    /// <summary>
    /// Shares its Guid with GDTrd4, so both types identify one COM interface on the object.
    /// </summary>
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
    [Guid("FC19A656-5142-47E0-A8C3-A93EB8EE7E89")]
    public interface _GDTrd4 {
        
        // Methods:
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809348)]
        void UpdateTree();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809349)]
        void AddTreeNode(
            [In, Out, MarshalAs(UnmanagedType.Interface)] ref MSComctlLib.Node objTmpNode);
    }
}

namespace GDTrdWizard
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// The coclass interface of the route wizard control.
    /// </summary>
    [ComImport()]
    [Guid("FC19A656-5142-47E0-A8C3-A93EB8EE7E89")]
    [CoClass(typeof(GDTrd4Class))]
    public interface GDTrd4 : _GDTrd4, __GDTrd4_Event {
    }

    /// <summary>
    /// The control's event source; it declares no events of its own.
    /// </summary>
    [ComImport()]
    [Guid("86547C47-5D3D-4797-913E-6734E0E68710")]
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    [TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    public interface __GDTrd4 {
    }

    /// <summary>
    /// Hidden from COM. ComEventInterface ties it to the __GDTrd4 source interface and the provider
    /// type that handles subscription.
    /// </summary>
    [ComVisible(false)]
    [ComEventInterface(typeof(__GDTrd4), typeof(__GDTrd4_EventProvider))]
    public interface __GDTrd4_Event {
    }
}

namespace MSComctlLib
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// A node of the common controls' tree view, handed to the wizard's AddTreeNode.
    /// </summary>
    [InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface Node {
    }
}
