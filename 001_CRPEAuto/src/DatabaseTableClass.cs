/*
 * Forwards calls on one database table to the engine's COM object: testing connectivity, setting
 * logon, session and location details, and storing or reading tag-keyed private data. No state is
 * held on the managed side, so each call reaches the engine.
 */
namespace CRPEAuto
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), Guid("66589C20-8F68-11D0-AA69-00A0C9274B91"), ComImport]
    public class DatabaseTableClass : ICRDatabaseTable, DatabaseTable
    {
        [DispId(15), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), PreserveSig]
        public virtual extern bool TestConnectivity();
        /// <summary>
        /// Only ServerName is required. DatabaseName, UserID and Password are optional VARIANTs, so
        /// a caller can omit them and the engine receives missing-argument markers in their place.
        /// </summary>
        [PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x10)]
        public virtual extern void SetLogOnInfo([MarshalAs(UnmanagedType.BStr)] string ServerName, [Optional, MarshalAs(UnmanagedType.Struct)] object DatabaseName, [Optional, MarshalAs(UnmanagedType.Struct)] object UserID, [Optional, MarshalAs(UnmanagedType.Struct)] object Password);
        [DispId(0x11), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), PreserveSig]
        public virtual extern void SetPrivateData(int DataTag, [MarshalAs(UnmanagedType.Struct)] object Data);
        /// <summary>
        /// The result arrives as a VARIANT mapped to object, so callers must cast it to the type
        /// they expect.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Struct)]
        [PreserveSig, DispId(0x12), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern object GetPrivateData(short VariantType);
        [DispId(0x13), PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void SetSessionInfo([MarshalAs(UnmanagedType.BStr)] string SessionUserID, [MarshalAs(UnmanagedType.BStr)] string SessionPassword);
        /// <summary>
        /// Location is always sent as a BSTR, while SubLocation and connectBuf are optional
        /// VARIANTs that may be left out.
        /// </summary>
        [PreserveSig, DispId(0x16), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void SetLocationEx([MarshalAs(UnmanagedType.BStr)] string Location, [Optional, MarshalAs(UnmanagedType.Struct)] object SubLocation, [Optional, MarshalAs(UnmanagedType.Struct)] object connectBuf);
    }
}
