/*
 * Exposes two export-option actions, Reset and PromptForExportOptions. Each is invoked by DispId
 * with no arguments and returns no result.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace CRPEAuto
{
	[ComImport]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
	[Guid("66589A51-8F68-11D0-AA69-00A0C9274B91")]
	public interface ICRExportOptions
	{
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(29)]
		void Reset();

		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(30)]
		void PromptForExportOptions();
	}
}
