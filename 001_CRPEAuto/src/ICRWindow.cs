/*
 * Declares a dispatch interface with a single Close call. DispId 7, not the method's position,
 * binds it to the COM object, so that number must be kept.
 */
namespace CRPEAuto{
	using System;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;

	[Guid("665898C1-8F68-11D0-AA69-00A0C9274B91"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), ComImport, TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
	public interface ICRWindow{
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(7)]
		void Close();
	}
}
