/*
 * Declares a late-bound COM dispatch interface, bound by its GUID, for a collection of
 * main-report-to-subreport field links. Callers add and delete entries and walk them with foreach.
 * Each call is forwarded through IDispatch to the member whose DispId is given.
 */
namespace CRPEAuto{
	using System;
	using System.Collections;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;
	using System.Runtime.InteropServices.CustomMarshalers;

	[Guid("66589BB1-8F68-11D0-AA69-00A0C9274B91"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComImport, TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
	public interface ICRSubreportLinks : IEnumerable{
		/// <summary>
		/// Both fields are sent as VARIANTs, so any value the COM side accepts can be passed. The
		/// result comes back through IDispatch, so it must be cast or used late-bound.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(5)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		object Add([In, MarshalAs(UnmanagedType.Struct)] object MainReportField, [In, MarshalAs(UnmanagedType.Struct)] object SubreportField);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(6)]
		void Delete(int Index);
		/// <summary>
		/// DispId -4 is the standard new-enumerator slot. The custom marshaler wraps the returned
		/// COM enumerator as an IEnumerator so the interface's IEnumerable contract works with
		/// foreach.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-4)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef=typeof(System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler))]
		IEnumerator GetEnumerator();
	}
}
