/*
 * Wraps a creatable COM class that begins page generation for a report. CreatePageGenerator
 * returns a dispatch object for a group path, and the two RenderTotaller calls render output
 * starting from a root group path, each returning a VARIANT. DispIds 5 to 7 bind these calls.
 */
namespace CRPEAuto{
	using System;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;

	[Guid("66589C90-8F68-11D0-AA69-00A0C9274B91"), ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class PageEngineClass : ICRPageEngine, PageEngine {
		/// <summary>
		/// GroupPath goes over as a VARIANT. DrillDownLevel is Optional and may be left out
		/// entirely.
		/// </summary>
		[return: MarshalAs(UnmanagedType.IDispatch)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(5)]
		public virtual extern object CreatePageGenerator([In, MarshalAs(UnmanagedType.Struct)] object GroupPath, [Optional, In, MarshalAs(UnmanagedType.Struct)] object DrillDownLevel);
		/// <summary>
		/// RootGroupPath and MaxNodeCount are VARIANTs, while StartingChildNumber is an int and
		/// PastRootLevels a 16-bit short. None of them is checked before the call is forwarded.
		/// </summary>
		[return: MarshalAs(UnmanagedType.Struct)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(6)]
		public virtual extern object RenderTotallerETF([In, MarshalAs(UnmanagedType.Struct)] object RootGroupPath, int StartingChildNumber, short PastRootLevels, [In, MarshalAs(UnmanagedType.Struct)] object MaxNodeCount, CRRenderResultType ResultType);
		/// <summary>
		/// Takes the same leading arguments as RenderTotallerETF, plus OpenGroupPath as a VARIANT,
		/// a drill-down links flag and a BaseURL sent as a BSTR.
		/// </summary>
		[return: MarshalAs(UnmanagedType.Struct)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(7)]
		public virtual extern object RenderTotallerHTML([In, MarshalAs(UnmanagedType.Struct)] object RootGroupPath, int StartingChildNumber, short PastRootLevels, [In, MarshalAs(UnmanagedType.Struct)] object MaxNodeCount, [In, MarshalAs(UnmanagedType.Struct)] object OpenGroupPath, bool IncludeDrillDownLinks, [In, MarshalAs(UnmanagedType.BStr)] string BaseURL, CRRenderResultType ResultType);
	}
}
