/*
 * Wraps a creatable COM collection of parameter field definitions that can be added to, deleted
 * from, counted and enumerated. Each call is bound by its DispId: 5 and 6 for Add and Delete, 2
 * for Count, and -4 for enumeration.
 */
namespace CRPEAuto{
	using System;
	using System.Collections;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;

	[ComImport, ClassInterface(ClassInterfaceType.None), Guid("66589A10-8F68-11D0-AA69-00A0C9274B91"), TypeLibType(TypeLibTypeFlags.FCanCreate)]	public class ParameterFieldDefinitionsClass : ICRParameterFieldDefinitions, ParameterFieldDefinitions, IEnumerable {
		/// <summary>
		/// The field name travels as a BSTR together with a CRFieldValueType, and the resulting
		/// object is returned through IDispatch.
		/// </summary>
		[return: MarshalAs(UnmanagedType.IDispatch)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(5)]
		public virtual extern object Add([In, MarshalAs(UnmanagedType.BStr)] string ParameterFieldName, CRFieldValueType ValueType);
		/// <summary>
		/// Delete takes an int index. Which base the COM side counts from is not fixed by this
		/// declaration.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(6)]
		public virtual extern void Delete(int Index);
		/// <summary>
		/// DispId -4 returns the COM enumerator, which the custom marshaler wraps as an IEnumerator
		/// for foreach.
		/// </summary>
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef=typeof(System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler))]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-4)]
		public virtual extern IEnumerator GetEnumerator();
		/// <summary>
		/// Count is read-only.
		/// </summary>
		[DispId(2)]
		public virtual extern int Count { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
	}
}
