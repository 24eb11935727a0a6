/*
 * Wraps the engine's collection of links between database tables, passing every call through the
 * runtime to the COM object. A link is built from two tables and two field lists, removed by
 * integer position and enumerated with foreach.
 */
namespace CRPEAuto
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), ComImport, Guid("66589C30-8F68-11D0-AA69-00A0C9274B91")]
    public class DatabaseLinksClass : ICRDatabaseLinks, DatabaseLinks, IEnumerable
    {
        /// <summary>
        /// Both tables travel as IDispatch, so they must be COM dispatch objects. The two field
        /// lists are VARIANTs, and the join, lookup and index values are shorts that the engine
        /// receives unchanged.
        /// </summary>
        [return: MarshalAs(UnmanagedType.IDispatch)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(5), PreserveSig]
        public virtual extern object Add([MarshalAs(UnmanagedType.IDispatch)] object pSrcTable, [MarshalAs(UnmanagedType.IDispatch)] object pDestTable, [MarshalAs(UnmanagedType.Struct)] object srcFields, [MarshalAs(UnmanagedType.Struct)] object destFields, short joinType, short lookUpType, bool partialMatchEnabled, short indexInUse);
        [PreserveSig, DispId(6), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Delete(int Index);
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [DispId(-4), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), PreserveSig]
        public virtual extern IEnumerator GetEnumerator();
    }
}
