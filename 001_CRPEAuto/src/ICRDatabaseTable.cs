/*
 * Configures how one report table connects to its data: its location, server and credentials,
 * session log-on, and engine-specific private data. TestConnectivity reports whether the table can
 * be reached. Every member is a method call; none keeps state on the .NET side.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace CRPEAuto
{
	[ComImport]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
	[Guid("66589C21-8F68-11D0-AA69-00A0C9274B91")]
	public interface ICRDatabaseTable
	{
		/// <summary>
		/// Reachability comes back as a bool, so a caller can test the settings made through the
		/// setters below.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[DispId(15)]
		bool TestConnectivity();

		/// <summary>
		/// Only ServerName is required. DatabaseName, UserID and Password are [Optional] VARIANTs,
		/// so a C# caller may leave them out and they reach the engine as missing arguments, not as
		/// empty strings.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[DispId(16)]
		void SetLogOnInfo([MarshalAs(UnmanagedType.BStr)] string ServerName, [MarshalAs(UnmanagedType.Struct)] [Optional] object DatabaseName, [MarshalAs(UnmanagedType.Struct)] [Optional] object UserID, [MarshalAs(UnmanagedType.Struct)] [Optional] object Password);

		/// <summary>
		/// DataTag chooses which private setting Data fills, and the engine defines what each tag
		/// means. Data travels as a VARIANT.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[DispId(17)]
		void SetPrivateData(int DataTag, [MarshalAs(UnmanagedType.Struct)] object Data);

		/// <summary>
		/// The returned VARIANT arrives as a plain object, which the caller must cast.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Struct)]
		[DispId(18)]
		object GetPrivateData(short VariantType);

		/// <summary>
		/// Both values are required BSTRs; unlike SetLogOnInfo, no part is optional.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[DispId(19)]
		void SetSessionInfo([MarshalAs(UnmanagedType.BStr)] string SessionUserID, [MarshalAs(UnmanagedType.BStr)] string SessionPassword);

		/// <summary>
		/// Location is required. SubLocation and connectBuf may be omitted, in which case they
		/// reach the engine as missing VARIANTs.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[DispId(22)]
		void SetLocationEx([MarshalAs(UnmanagedType.BStr)] string Location, [MarshalAs(UnmanagedType.Struct)] [Optional] object SubLocation, [MarshalAs(UnmanagedType.Struct)] [Optional] object connectBuf);
	}
}
