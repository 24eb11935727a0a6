/*
 * Wraps a creatable COM collection class of paragraphs. Enumeration goes through DispId -4, and
 * the custom marshaler converts the COM enumerator into an IEnumerator for foreach.
 */
namespace CRPEAuto{
	using System;
	using System.Collections;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;

	[Guid("66589B40-8F68-11D0-AA69-00A0C9274B91"), ClassInterface(ClassInterfaceType.None), ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate)]	public class ParagraphsClass : ICRParagraphs, Paragraphs, IEnumerable {
		[return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalTypeRef=typeof(System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler))]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(-4)]
		public virtual extern IEnumerator GetEnumerator();
	}
}
