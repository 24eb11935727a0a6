/*
 * Renders one report page, either as EPF or as HTML. Each method passes a ResultType to the engine
 * and returns its output as a VARIANT surfaced as object, which the caller must cast.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace CRPEAuto
{
	[ComImport]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
	[Guid("66589CC1-8F68-11D0-AA69-00A0C9274B91")]
	public interface ICRPage
	{
		/// <summary>
		/// ResultType is the only argument.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Struct)]
		[DispId(6)]
		object RenderEPF(CRRenderResultType ResultType);

		/// <summary>
		/// All five arguments are required. BaseURL travels as a BSTR, and the three enums and the
		/// bool pass as their underlying values.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Struct)]
		[DispId(7)]
		object RenderHTML(bool IncludeDrillDownLinks, CRHTMLPageStyle PageStyle, CRHTMLToolbarStyle ToolbarStyle, [MarshalAs(UnmanagedType.BStr)] string BaseURL, CRRenderResultType ResultType);
	}
}
