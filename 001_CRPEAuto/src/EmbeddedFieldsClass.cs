/*
 * Wraps the engine's embedded-field collection, forwarding add, delete and enumeration to COM with
 * no managed logic.
 */
namespace CRPEAuto
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ClassInterface(ClassInterfaceType.None), Guid("66589B50-8F68-11D0-AA69-00A0C9274B91"), TypeLibType(TypeLibTypeFlags.FCanCreate), ComImport]
    public class EmbeddedFieldsClass : ICREmbeddedFields, EmbeddedFields, IEnumerable
    {
        /// <summary>
        /// Unlike the other Add methods here, this one takes an integer Position ahead of the field
        /// VARIANT. The engine receives both unchanged and returns the new entry as IDispatch.
        /// </summary>
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [DispId(5), PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern object Add(int Position, [MarshalAs(UnmanagedType.Struct)] object Field);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(6), PreserveSig]
        public virtual extern void Delete(int Index);
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-4)]
        public virtual extern IEnumerator GetEnumerator();
    }
}
