/*
 * Holds the links between database tables. Add joins a source table to a destination table on
 * given fields, Delete drops a link by int index, and enumeration lists the existing links.
 */
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace CRPEAuto
{
	[ComImport]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
	[Guid("66589C31-8F68-11D0-AA69-00A0C9274B91")]
	public interface ICRDatabaseLinks : System.Collections.IEnumerable
	{
		/// <summary>
		/// Both tables are marshaled as IDispatch, so they must be dispatch objects, such as tables
		/// returned by ICRDatabaseTables, and not names. Both field lists travel as VARIANTs, and
		/// the new link comes back as an untyped dispatch object.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		[DispId(5)]
		object Add([MarshalAs(UnmanagedType.IDispatch)] object pSrcTable, [MarshalAs(UnmanagedType.IDispatch)] object pDestTable, [MarshalAs(UnmanagedType.Struct)] object srcFields, [MarshalAs(UnmanagedType.Struct)] object destFields, short joinType, short lookUpType, bool partialMatchEnabled, short indexInUse);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(6)]
		void Delete(int Index);

		/// <summary>
		/// Lists the current links through DispId -4 and the EnumVariant marshaler.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		[DispId(-4)]
		new IEnumerator GetEnumerator();
	}
}
