/*
 * Wraps a creatable COM collection class of report objects. Its one declared member enumerates
 * through DispId -4, with the custom marshaler turning the COM enumerator into an IEnumerator so
 * foreach can walk it.
 */
namespace CRPEAuto{
	using System;
	using System.Collections;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;

	[Guid("66589910-8F68-11D0-AA69-00A0C9274B91"), ClassInterface(ClassInterfaceType.None), ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate)]	public class ReportObjectsClass : ICRReportObjects, ReportObjects, IEnumerable {
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef=typeof(System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler))]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-4)]
		public virtual extern IEnumerator GetEnumerator();
	}
}
