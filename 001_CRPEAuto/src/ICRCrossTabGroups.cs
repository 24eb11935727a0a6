/*
 * Wraps the engine's cross-tab group collection. Add takes a field as a VARIANT and returns the
 * new group as an untyped dispatch object, Delete removes a group by int index, and GetEnumerator
 * lets foreach walk the groups. No state is kept on the .NET side.
 */
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace CRPEAuto
{
	/// <summary>
	/// Dispatch-only COM interface (InterfaceIsIDispatch), so every call is late-bound through IDispatch
	/// by the DispId shown, not by vtable slot.
	/// </summary>
	[ComImport]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
	[Guid("66589B91-8F68-11D0-AA69-00A0C9274B91")]
	public interface ICRCrossTabGroups : System.Collections.IEnumerable
	{
		/// <summary>
		/// Field travels as a VARIANT. The result is typed object, so the caller casts it or uses
		/// it late-bound to reach the group's members.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		[DispId(5)]
		object Add([MarshalAs(UnmanagedType.Struct)] object Field);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(6)]
		void Delete(int Index);

		/// <summary>
		/// DispId -4 is the standard COM enumerator id, and the custom marshaler wraps the returned
		/// IEnumVARIANT as an IEnumerator. The new modifier replaces the inherited IEnumerable
		/// member, so foreach uses this dispatch-backed version.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		[DispId(-4)]
		new IEnumerator GetEnumerator();
	}
}
