/*
 * Declares a COM class whose members the runtime forwards to the engine's report database object,
 * with no managed logic of its own.
 */
namespace CRPEAuto
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// COM class for a report's database. It exposes driver conversion, verification and its tables here.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("66589940-8F68-11D0-AA69-00A0C9274B91")]
    public class DatabaseClass : ICRDatabase, Database
    {
        /// <summary>
        /// Both arguments reach the engine unchanged, as a BSTR and a bool, and whatever the
        /// conversion does is decided on the engine side.
        /// </summary>
        [DispId(7), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), PreserveSig]
        public virtual extern void ConvertDatabaseDriver([MarshalAs(UnmanagedType.BStr)] string ToDllName, bool DoConvert);
        [DispId(8), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), PreserveSig]
        public virtual extern void Verify();
        /// <summary>
        /// Only a getter is declared, so callers can reach the tables collection through this
        /// object but cannot replace it.
        /// </summary>
        [DispId(5)]
        public virtual extern DatabaseTables Tables { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), PreserveSig] get; }
    }
}
