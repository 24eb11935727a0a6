/*
 * Wraps the engine's formula field collection, with the runtime forwarding each call to the COM
 * object. A formula is added by name and text, deleted by a VARIANT index and enumerated with
 * foreach.
 */
namespace CRPEAuto
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("66589A00-8F68-11D0-AA69-00A0C9274B91"), ComImport]
    public class FormulaFieldDefinitionsClass : ICRFormulaFieldDefinitions, FormulaFieldDefinitions, IEnumerable
    {
        /// <summary>
        /// Both the name and the formula text go out as BSTRs, and the created definition comes
        /// back as IDispatch, typed here as object.
        /// </summary>
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), PreserveSig]
        public virtual extern object Add([MarshalAs(UnmanagedType.BStr)] string FormulaFieldName, [MarshalAs(UnmanagedType.BStr)] string Text);
        /// <summary>
        /// Unlike most other collections here, Index is a VARIANT, so the caller's value is passed
        /// to the engine unchanged.
        /// </summary>
        [PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(6)]
        public virtual extern void Delete([MarshalAs(UnmanagedType.Struct)] object Index);
        /// <summary>
        /// Dispatch id -4 is the standard enumerator id, and the marshaler converts IEnumVARIANT to
        /// IEnumerator.
        /// </summary>
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [PreserveSig, DispId(-4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern IEnumerator GetEnumerator();
    }
}
