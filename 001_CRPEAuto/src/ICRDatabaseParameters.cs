/*
 * Exposes database parameters for enumeration only. It declares neither Add nor Delete, so callers
 * can iterate the engine's parameters with foreach but cannot change the set through this
 * interface.
 */
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace CRPEAuto
{
	[ComImport]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
	[Guid("66589C41-8F68-11D0-AA69-00A0C9274B91")]
	public interface ICRDatabaseParameters : System.Collections.IEnumerable
	{
		/// <summary>
		/// Enumeration goes through DispId -4 and the EnumVariant marshaler.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
		[DispId(-4)]
		new IEnumerator GetEnumerator();
	}
}
