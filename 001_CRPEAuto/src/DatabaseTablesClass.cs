/*
 * Wraps the engine's table collection for a report database. Tables are added by location with
 * optional connection details, removed by integer position, read by index and enumerated. Every
 * member is an extern call that the runtime passes to the COM object.
 */
namespace CRPEAuto
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ClassInterface(ClassInterfaceType.None), Guid("665899D0-8F68-11D0-AA69-00A0C9274B91"), ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class DatabaseTablesClass : ICRDatabaseTables, DatabaseTables, IEnumerable
    {
        /// <summary>
        /// Only Location is required. The other eight parameters are optional VARIANTs, so callers
        /// supply just the connection details they need. The added table is returned as IDispatch.
        /// </summary>
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [DispId(5), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), PreserveSig]
        public virtual extern object Add([MarshalAs(UnmanagedType.BStr)] string Location, [Optional, MarshalAs(UnmanagedType.Struct)] object TableType, [MarshalAs(UnmanagedType.Struct), Optional] object DllName, [Optional, MarshalAs(UnmanagedType.Struct)] object ServerName, [MarshalAs(UnmanagedType.Struct), Optional] object DatabaseName, [MarshalAs(UnmanagedType.Struct), Optional] object UserID, [Optional, MarshalAs(UnmanagedType.Struct)] object Password, [MarshalAs(UnmanagedType.Struct), Optional] object SubLocation, [Optional, MarshalAs(UnmanagedType.Struct)] object ConnectBuffer);
        [DispId(6), PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Delete(int Index);
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [PreserveSig, DispId(-4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern IEnumerator GetEnumerator();
        /// <summary>
        /// Dispatch id 0 makes this the COM default member, so late-bound callers can index the
        /// collection directly.
        /// </summary>
        [DispId(0)]
        public virtual extern DatabaseTable this[int Index] { [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), PreserveSig] get; }
    }
}
