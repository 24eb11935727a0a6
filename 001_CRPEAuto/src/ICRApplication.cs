/*
 * Declares the engine's application dispatch interface, the entry point that opens or creates
 * reports and logs on to or off servers. Because the interface is IDispatch-based, each call is
 * resolved by dispatch id at run time rather than through a vtable. For that reason every DispId
 * value must match the engine's.
 */
namespace CRPEAuto
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// FHidden hides the interface from type-library browsers, and FDispatchable marks it as
    /// callable through IDispatch.
    /// </summary>
    [ComImport, Guid("66589881-8F68-11D0-AA69-00A0C9274B91"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable)]
    public interface ICRApplication
    {
        /// <summary>
        /// The file name is a BSTR and OpenMethod is an optional VARIANT; the opened report returns
        /// as IDispatch.
        /// </summary>
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(5)]
        object OpenReport([MarshalAs(UnmanagedType.BStr)] string ReportFileName, [Optional, MarshalAs(UnmanagedType.Struct)] object OpenMethod);
        /// <summary>
        /// DllName and ServerName are required BSTRs, while the database name, user and password
        /// are optional VARIANTs that may be left out.
        /// </summary>
        [PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(6)]
        void LogOnServer([MarshalAs(UnmanagedType.BStr)] string DllName, [MarshalAs(UnmanagedType.BStr)] string ServerName, [Optional, MarshalAs(UnmanagedType.Struct)] object DatabaseName, [Optional, MarshalAs(UnmanagedType.Struct)] object UserID, [Optional, MarshalAs(UnmanagedType.Struct)] object Password);
        [PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(7)]
        void LogOffServer([MarshalAs(UnmanagedType.BStr)] string DllName, [MarshalAs(UnmanagedType.BStr)] string ServerName, [MarshalAs(UnmanagedType.Struct), Optional] object DatabaseName, [MarshalAs(UnmanagedType.Struct), Optional] object UserID, [MarshalAs(UnmanagedType.Struct), Optional] object Password);
        /// <summary>
        /// ReportType is an enum value. The six remaining values are optional VARIANTs, so a caller
        /// can pass only the ones it needs, and the new report returns as IDispatch.
        /// </summary>
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [DispId(8), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), PreserveSig]
        object CreateReport(CRReportKind ReportType, [Optional, MarshalAs(UnmanagedType.Struct)] object LabelNumber, [Optional, MarshalAs(UnmanagedType.Struct)] object LabelWidth, [Optional, MarshalAs(UnmanagedType.Struct)] object LabelHeight, [Optional, MarshalAs(UnmanagedType.Struct)] object HorizontalGap, [Optional, MarshalAs(UnmanagedType.Struct)] object VerticalGap, [MarshalAs(UnmanagedType.Struct), Optional] object DownThenAcross);
        /// <summary>
        /// The key is sent to the engine as a BSTR exactly as given.
        /// </summary>
        [PreserveSig, DispId(9), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void EnableFeatures([MarshalAs(UnmanagedType.BStr)] string Key);
        [DispId(10), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), PreserveSig]
        void ClearError();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), PreserveSig, DispId(11)]
        bool CanClose();
        /// <summary>
        /// The version comes back as a 16-bit short.
        /// </summary>
        [PreserveSig, DispId(12), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        short GetVersion();
        /// <summary>
        /// TypeLibFuncFlags.FHidden marks this member as hidden in the type library. privateInfo is passed
        /// as a plain int.
        /// </summary>
        [DispId(13), PreserveSig, TypeLibFunc(TypeLibFuncFlags.FHidden), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void LogOnSQLServerWithPrivateInfo([MarshalAs(UnmanagedType.BStr)] string DllName, int privateInfo);
    }
}
