/*
 * Wraps a creatable COM collection class of pages. Its only declared member enumerates through the
 * DispId -4 new-enumerator call, which the custom marshaler turns into an IEnumerator so foreach
 * can walk the items.
 */
namespace CRPEAuto{
	using System;
	using System.Collections;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;

	[Guid("66589CB0-8F68-11D0-AA69-00A0C9274B91"), ClassInterface(ClassInterfaceType.None), ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate)]	public class PagesClass : ICRPages, Pages, IEnumerable {
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef=typeof(System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler))]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-4)]
		public virtual extern IEnumerator GetEnumerator();
	}
}
