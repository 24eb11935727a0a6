/*
 * Exposes the engine's database field definitions as a COM collection that can only be enumerated.
 * Unlike the cross-tab and link collections, it declares no Add or Delete.
 */
namespace CRPEAuto
{
    using System;
    using System.Collections;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("66589C50-8F68-11D0-AA69-00A0C9274B91"), ComImport, ClassInterface(ClassInterfaceType.None)]
    public class DatabaseFieldDefinitionsClass : ICRDatabaseFieldDefinitions, DatabaseFieldDefinitions, IEnumerable
    {
        /// <summary>
        /// Dispatch id -4 marks the standard COM enumerator, which the custom marshaler adapts for
        /// foreach.
        /// </summary>
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-4), PreserveSig]
        public virtual extern IEnumerator GetEnumerator();
    }
}
