/*
 * Wraps a creatable COM page-generator class. It maps group paths to page numbers, searches for
 * text, drills into graphs, maps and subreports at a point on a page, exports, renders from a root
 * group path and creates subreport generators. Its DispIds are 7 to 9, 11 to 13 and 20 to 22.
 * Those numbers, not declaration order, bind each call, so the gaps must not be closed by
 * renumbering.
 */
namespace CRPEAuto{
	using System;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;

	[Guid("66589CA0-8F68-11D0-AA69-00A0C9274B91"), ClassInterface(ClassInterfaceType.None), ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate)]	public class PageGeneratorClass : ICRPageGenerator, PageGenerator {
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(7)]
		public virtual extern int GetPageNumberForGroup([In, MarshalAs(UnmanagedType.Struct)] object GroupPath);
		/// <summary>
		/// The three Drill calls share one shape: a page number plus an X and Y offset on that
		/// page. Each returns its result through IDispatch for late-bound use.
		/// </summary>
		[return: MarshalAs(UnmanagedType.IDispatch)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(8)]
		public virtual extern object DrillOnGraph(int PageNumber, int XOffset, int YOffset);
		/// <summary>
		/// PageNumber is passed by reference as an in/out VARIANT, so the COM side can write a
		/// value back into the caller's variable. The caller's variable must therefore be
		/// initialised before the call and read again after it.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(9)]
		public virtual extern bool SearchForText([In, MarshalAs(UnmanagedType.BStr)] string Text, CRSearchDirection Direction, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object PageNumber);
		/// <summary>
		/// ResultType selects the kind of output. The value comes back as a VARIANT whose runtime
		/// type the caller must test.
		/// </summary>
		[return: MarshalAs(UnmanagedType.Struct)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(11)]
		public virtual extern object Export(CRRenderResultType ResultType);
		[return: MarshalAs(UnmanagedType.IDispatch)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(12)]
		public virtual extern object DrillOnMap(int PageNumber, int XOffset, int YOffset);
		[return: MarshalAs(UnmanagedType.IDispatch)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(13)]
		public virtual extern object DrillOnSubreport(int PageNumber, int XOffset, int YOffset);
		/// <summary>
		/// Has the same signature as the engine class's RenderTotallerETF but is bound to DispId 20
		/// on this object.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(20)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object RenderTotallerETF([In, MarshalAs(UnmanagedType.Struct)] object RootGroupPath, int StartingChildNumber, short PastRootLevels, [In, MarshalAs(UnmanagedType.Struct)] object MaxNodeCount, CRRenderResultType ResultType);
		[return: MarshalAs(UnmanagedType.Struct)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(21)]
		public virtual extern object RenderTotallerHTML([In, MarshalAs(UnmanagedType.Struct)] object RootGroupPath, int StartingChildNumber, short PastRootLevels, [In, MarshalAs(UnmanagedType.Struct)] object MaxNodeCount, [In, MarshalAs(UnmanagedType.Struct)] object OpenGroupPath, bool IncludeDrillDownLinks, [In, MarshalAs(UnmanagedType.BStr)] string BaseURL, CRRenderResultType ResultType);
		/// <summary>
		/// Like the engine's CreatePageGenerator, it takes a VARIANT GroupPath and an Optional
		/// DrillDownLevel that may be omitted, and it returns a dispatch object.
		/// </summary>
		[return: MarshalAs(UnmanagedType.IDispatch)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(22)]
		public virtual extern object CreateSubreportPageGenerator([In, MarshalAs(UnmanagedType.Struct)] object GroupPath, [Optional, In, MarshalAs(UnmanagedType.Struct)] object DrillDownLevel);
	}
}
