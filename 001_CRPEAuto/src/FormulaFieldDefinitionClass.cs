/*
 * Exposes one formula field definition whose only member here runs the engine's Check and returns
 * its answer as a bool.
 */
namespace CRPEAuto
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("66589980-8F68-11D0-AA69-00A0C9274B91")]
    public class FormulaFieldDefinitionClass : ICRFormulaFieldDefinition, FormulaFieldDefinition
    {
        [DispId(10), PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool Check();
    }
}
