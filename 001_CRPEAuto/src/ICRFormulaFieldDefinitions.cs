/*
 * Holds formula fields. Add creates one from a name and its formula text, Delete removes one, and
 * enumeration lists them. Because Delete takes a VARIANT where Add takes strings, the two methods
 * do not share one index type.
 */
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace CRPEAuto
{
	[ComImport]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
	[Guid("66589A01-8F68-11D0-AA69-00A0C9274B91")]
	public interface ICRFormulaFieldDefinitions : System.Collections.IEnumerable
	{
		/// <summary>
		/// Both arguments are required BSTRs. The new formula returns as an untyped dispatch
		/// object, not as a typed interface.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		[DispId(5)]
		object Add([MarshalAs(UnmanagedType.BStr)] string FormulaFieldName, [MarshalAs(UnmanagedType.BStr)] string Text);

		/// <summary>
		/// Unlike most other collections, Index here is a VARIANT rather than an int, so it is not
		/// limited to a numeric position.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(6)]
		void Delete([MarshalAs(UnmanagedType.Struct)] object Index);

		/// <summary>
		/// Enumeration goes through DispId -4 and the EnumVariant marshaler.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		[DispId(-4)]
		new IEnumerator GetEnumerator();
	}
}
