/*
 * Wraps an existing COM class, created through the CLSID in its Guid, that renders a page as EPF
 * or HTML. With ClassInterface None, its members are reached through the interfaces it implements.
 */
namespace CRPEAuto{
	using System;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;

	[Guid("66589CC0-8F68-11D0-AA69-00A0C9274B91"), ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class PageClass : ICRPage, Page {
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(6)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object RenderEPF(CRRenderResultType ResultType);
		/// <summary>
		/// The result is returned as a VARIANT, so the caller must test its runtime type. BaseURL
		/// travels as a BSTR, and the style arguments are passed as enum values.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(7)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object RenderHTML(bool IncludeDrillDownLinks, CRHTMLPageStyle PageStyle, CRHTMLToolbarStyle ToolbarStyle, [In, MarshalAs(UnmanagedType.BStr)] string BaseURL, CRRenderResultType ResultType);
	}
}
