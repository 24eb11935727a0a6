/*
 * Serves as the starting point for paging a report. CreatePageGenerator returns a generator object
 * for a group path, and the two render methods produce totaller output in ETF or HTML form. Group
 * paths, node counts and results all travel as VARIANTs, so their shapes are set by the engine,
 * not by these signatures.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace CRPEAuto
{
	[ComImport]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
	[Guid("66589C91-8F68-11D0-AA69-00A0C9274B91")]
	public interface ICRPageEngine
	{
		/// <summary>
		/// GroupPath is required. DrillDownLevel is [Optional] and may be left out, in which case
		/// it reaches the engine as a missing VARIANT.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		[DispId(5)]
		object CreatePageGenerator([MarshalAs(UnmanagedType.Struct)] object GroupPath, [MarshalAs(UnmanagedType.Struct)] [Optional] object DrillDownLevel);

		/// <summary>
		/// MaxNodeCount is a VARIANT, while StartingChildNumber and PastRootLevels are fixed int
		/// and short.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Struct)]
		[DispId(6)]
		object RenderTotallerETF([MarshalAs(UnmanagedType.Struct)] object RootGroupPath, int StartingChildNumber, short PastRootLevels, [MarshalAs(UnmanagedType.Struct)] object MaxNodeCount, CRRenderResultType ResultType);

		/// <summary>
		/// Takes the same first four arguments as RenderTotallerETF and adds OpenGroupPath,
		/// IncludeDrillDownLinks and BaseURL before ResultType.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Struct)]
		[DispId(7)]
		object RenderTotallerHTML([MarshalAs(UnmanagedType.Struct)] object RootGroupPath, int StartingChildNumber, short PastRootLevels, [MarshalAs(UnmanagedType.Struct)] object MaxNodeCount, [MarshalAs(UnmanagedType.Struct)] object OpenGroupPath, bool IncludeDrillDownLinks, [MarshalAs(UnmanagedType.BStr)] string BaseURL, CRRenderResultType ResultType);
	}
}
