/*
 * Holds embedded fields. Add inserts a field at a caller-chosen position and returns it as a
 * dispatch object, Delete removes one by int index, and enumeration lists them.
 */
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace CRPEAuto
{
	[ComImport]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
	[Guid("66589B51-8F68-11D0-AA69-00A0C9274B91")]
	public interface ICREmbeddedFields : System.Collections.IEnumerable
	{
		/// <summary>
		/// Unlike Add on the other collections, this one takes an int Position ahead of the VARIANT
		/// field, so the caller decides where the new field goes.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		[DispId(5)]
		object Add(int Position, [MarshalAs(UnmanagedType.Struct)] object Field);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(6)]
		void Delete(int Index);

		/// <summary>
		/// Enumeration goes through DispId -4 and the EnumVariant marshaler.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		[DispId(-4)]
		new IEnumerator GetEnumerator();
	}
}
