/*
 * Exposes the engine's database parameters as a COM collection that can only be enumerated; no
 * Add, Delete or indexer is declared.
 */
namespace CRPEAuto
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("66589C40-8F68-11D0-AA69-00A0C9274B91"), ClassInterface(ClassInterfaceType.None), ComImport]
    public class DatabaseParametersClass : ICRDatabaseParameters, DatabaseParameters, IEnumerable
    {
        /// <summary>
        /// The custom marshaler adapts the engine's IEnumVARIANT so foreach can walk the
        /// parameters.
        /// </summary>
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [PreserveSig, MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-4)]
        public virtual extern IEnumerator GetEnumerator();
    }
}
