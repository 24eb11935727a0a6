/*
 * Works over the pages produced for one report view. It maps group paths to page numbers, searches
 * for text, exports, drills into graphs, maps and subreports at a point on a page, and renders
 * totaller output. The drill methods and CreateSubreportPageGenerator return new dispatch objects,
 * so one generator can lead to others. Its RenderTotaller methods match ICRPageEngine's signatures
 * but use DispIds 20 and 21 instead of 6 and 7.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace CRPEAuto
{
	[ComImport]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
	[Guid("66589CA1-8F68-11D0-AA69-00A0C9274B91")]
	public interface ICRPageGenerator
	{
		/// <summary>
		/// The group path goes in as a VARIANT, and the page number comes back as an int.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(7)]
		int GetPageNumberForGroup([MarshalAs(UnmanagedType.Struct)] object GroupPath);

		/// <summary>
		/// The three drill methods share one shape: a page number plus an X and Y offset on that
		/// page, with the result returned as a dispatch object. Only the DispId tells them apart.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		[DispId(8)]
		object DrillOnGraph(int PageNumber, int XOffset, int YOffset);

		/// <summary>
		/// PageNumber is a VARIANT passed by reference, so the engine can write a value back into
		/// the caller's variable. The caller must therefore pass an assignable object, and the
		/// search outcome comes back as the bool.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[DispId(9)]
		bool SearchForText([MarshalAs(UnmanagedType.BStr)] string Text, CRSearchDirection Direction, [MarshalAs(UnmanagedType.Struct)] ref object PageNumber);

		/// <summary>
		/// The export is returned as a VARIANT surfaced as object, which the caller must cast.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Struct)]
		[DispId(11)]
		object Export(CRRenderResultType ResultType);

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		[DispId(12)]
		object DrillOnMap(int PageNumber, int XOffset, int YOffset);

		/// <summary>
		/// Has the same arguments as DrillOnGraph and DrillOnMap, reached through DispId 13.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		[DispId(13)]
		object DrillOnSubreport(int PageNumber, int XOffset, int YOffset);

		/// <summary>
		/// Has the same signature as ICRPageEngine.RenderTotallerETF but goes through DispId 20, so
		/// the call is made on this generator, not on the engine.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Struct)]
		[DispId(20)]
		object RenderTotallerETF([MarshalAs(UnmanagedType.Struct)] object RootGroupPath, int StartingChildNumber, short PastRootLevels, [MarshalAs(UnmanagedType.Struct)] object MaxNodeCount, CRRenderResultType ResultType);

		/// <summary>
		/// Has the same signature as ICRPageEngine.RenderTotallerHTML, reached through DispId 21.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Struct)]
		[DispId(21)]
		object RenderTotallerHTML([MarshalAs(UnmanagedType.Struct)] object RootGroupPath, int StartingChildNumber, short PastRootLevels, [MarshalAs(UnmanagedType.Struct)] object MaxNodeCount, [MarshalAs(UnmanagedType.Struct)] object OpenGroupPath, bool IncludeDrillDownLinks, [MarshalAs(UnmanagedType.BStr)] string BaseURL, CRRenderResultType ResultType);

		/// <summary>
		/// Has the same parameters as ICRPageEngine.CreatePageGenerator, with GroupPath required
		/// and DrillDownLevel optional, but is reached through DispId 22.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IDispatch)]
		[DispId(22)]
		object CreateSubreportPageGenerator([MarshalAs(UnmanagedType.Struct)] object GroupPath, [MarshalAs(UnmanagedType.Struct)] [Optional] object DrillDownLevel);
	}
}
