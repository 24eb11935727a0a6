/*
 * Forwards two export-option actions to the engine's COM object: resetting the options and
 * prompting for them. Neither takes arguments or returns a value.
 */
namespace CRPEAuto
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("66589A50-8F68-11D0-AA69-00A0C9274B91"), ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class ExportOptionsClass : ICRExportOptions, ExportOptions
    {
        [PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x1d)]
        public virtual extern void Reset();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(30), PreserveSig]
        public virtual extern void PromptForExportOptions();
    }
}
