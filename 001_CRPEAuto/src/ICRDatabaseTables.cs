/*
 * Holds a report's tables. Add registers a new table by location, Delete removes one by position,
 * and enumeration walks them all. Add returns an untyped dispatch object, while the indexer
 * returns a typed DatabaseTable, so the indexer is the way to get a strongly typed table.
 */
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace CRPEAuto
{
	[ComImport]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
	[Guid("665899D1-8F68-11D0-AA69-00A0C9274B91")]
	public interface ICRDatabaseTables : System.Collections.IEnumerable
	{
		/// <summary>
		/// Only Location is required. The other eight arguments are [Optional] VARIANTs that a C#
		/// caller may leave out, and the new table comes back as an untyped dispatch object, not as
		/// a DatabaseTable.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		[DispId(5)]
		object Add([MarshalAs(UnmanagedType.BStr)] string Location, [MarshalAs(UnmanagedType.Struct)] [Optional] object TableType, [MarshalAs(UnmanagedType.Struct)] [Optional] object DllName, [MarshalAs(UnmanagedType.Struct)] [Optional] object ServerName, [MarshalAs(UnmanagedType.Struct)] [Optional] object DatabaseName, [MarshalAs(UnmanagedType.Struct)] [Optional] object UserID, [MarshalAs(UnmanagedType.Struct)] [Optional] object Password, [MarshalAs(UnmanagedType.Struct)] [Optional] object SubLocation, [MarshalAs(UnmanagedType.Struct)] [Optional] object ConnectBuffer);

		/// <summary>
		/// Index is a plain int, not a VARIANT, so tables are removed by position only.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(6)]
		void Delete(int Index);

		/// <summary>
		/// DispId -4 and the EnumVariant marshaler let foreach run over the tables.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		[DispId(-4)]
		new IEnumerator GetEnumerator();

		/// <summary>
		/// Default member (DispId 0): the table at a 1-based position.
		/// </summary>
		[DispId(0)]
		DatabaseTable this[int Index] { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] get; }
	}
}
