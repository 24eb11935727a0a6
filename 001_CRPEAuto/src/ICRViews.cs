/*
 * Declares a dispatch interface whose only member enumerates a collection of views. The DispId -4
 * new-enumerator call returns a COM enumerator, which the custom marshaler wraps as an IEnumerator
 * so foreach works over it.
 */
namespace CRPEAuto{
	using System;
	using System.Collections;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;

	[Guid("665898B1-8F68-11D0-AA69-00A0C9274B91"), ComImport, TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	public interface ICRViews : IEnumerable{
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef=typeof(System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler))]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-4)]
		IEnumerator GetEnumerator();
}
}
