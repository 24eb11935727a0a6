using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace CRPEAuto
{
	/// <summary>
	/// Dispatch-only interface; members are reached by DispId, so those numbers must match the type
	/// library.
	/// </summary>
	[ComImport]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
	[Guid("66589941-8F68-11D0-AA69-00A0C9274B91")]
	public interface ICRDatabase
	{
		/// <summary>
		/// DoConvert is passed as a plain bool alongside the target driver name.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(7)]
		void ConvertDatabaseDriver([MarshalAs(UnmanagedType.BStr)] string ToDllName, bool DoConvert);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(8)]
		void Verify();

		/// <summary>
		/// The report's tables, read by the program; its DispId is ours, not taken from the engine's type library.
		/// </summary>
		[DispId(5)]
		DatabaseTables Tables { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] get; }
	}
}
