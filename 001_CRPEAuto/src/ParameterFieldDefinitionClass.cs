/*
 * Wraps a creatable COM class for one parameter field definition. It exposes a read-only Name and
 * ValueType and lets callers set the field's current and default values.
 */
namespace CRPEAuto{
	using System;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;

	[Guid("665899C0-8F68-11D0-AA69-00A0C9274B91"), ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]	public class ParameterFieldDefinitionClass : ICRParameterFieldDefinition, ParameterFieldDefinition {
		/// <summary>
		/// Both setters take the value as a VARIANT plus an Optional ValueType argument that can be
		/// omitted. That argument is separate from the read-only ValueType property bound to DispId
		/// 9.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(16)]
		public virtual extern void SetCurrentValue([In, MarshalAs(UnmanagedType.Struct)] object CurrentValue, [Optional, In, MarshalAs(UnmanagedType.Struct)] object ValueType);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(17)]
		public virtual extern void SetDefaultValue([In, MarshalAs(UnmanagedType.Struct)] object DefaultValue, [Optional, In, MarshalAs(UnmanagedType.Struct)] object ValueType);
		/// <summary>
		/// Name comes back as a BSTR and, like ValueType, has only a getter, so neither can be
		/// assigned through this wrapper.
		/// </summary>
		[DispId(5)]
		public virtual extern string Name { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] [return: MarshalAs(UnmanagedType.BStr)] get; }
		[DispId(9)]
		public virtual extern CRFieldValueType ValueType { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
	}
}
