/*
 * Wraps the engine's cross-tab group collection as a COM class. The runtime forwards each extern
 * method to the engine's object, so none of them runs managed code. Groups are added from a field
 * VARIANT, removed by integer position and walked with foreach.
 */
namespace CRPEAuto
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// COM class for the engine's cross-tab group collection. ClassInterfaceType.None means no class
    /// interface is generated, so callers reach members only through the implemented interfaces.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), ComImport, Guid("66589B90-8F68-11D0-AA69-00A0C9274B91"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class CrossTabGroupsClass : ICRCrossTabGroups, CrossTabGroups, IEnumerable
    {
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(5), PreserveSig]
        public virtual extern object Add([MarshalAs(UnmanagedType.Struct)] object Field);
        [DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), PreserveSig]
        public virtual extern void Delete(int Index);
        /// <summary>
        /// Dispatch id -4 is the COM standard enumerator id. The custom marshaler turns the
        /// engine's IEnumVARIANT into an IEnumerator, so foreach works over the groups.
        /// </summary>
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-4)]
        public virtual extern IEnumerator GetEnumerator();
    }
}
