/*
 * Declares the engine's hidden dispatch interface for a collection of areas, with enumeration as
 * its only member here.
 */
namespace CRPEAuto
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), Guid("665898D1-8F68-11D0-AA69-00A0C9274B91"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
    public interface ICRAreas : IEnumerable
    {
        /// <summary>
        /// The new modifier hides IEnumerable.GetEnumerator, so the call goes through dispatch id
        /// -4 and the enumerator marshaler instead.
        /// </summary>
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-4), PreserveSig]
        new IEnumerator GetEnumerator();
    }
}
