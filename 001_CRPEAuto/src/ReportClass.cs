/*
 * Wraps a creatable COM report class. Through it callers add and delete groups, preview, export,
 * print, save, read records and open subreports. They reach the report's database, parameter
 * fields, page setup and print-window options as properties, and subscribe to four events.
 * ComSourceInterfaces names _DReportEvents as the COM event source, so adding a handler to Start,
 * Stop, ReadingRecords or FieldMapping connects to that interface on the COM object. Methods use
 * DispIds 31 to 42, and the properties use 5, 14, 27 and 28.
 */
namespace CRPEAuto{
	using System;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;

	[Guid("66589890-8F68-11D0-AA69-00A0C9274B91"), ComImport, ComSourceInterfaces("CRPEAuto._DReportEvents\0\0"), TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]	public class ReportClass : ICRReport, Report, _DReportEvents_Event {
		/// <summary>
		/// GroupNumber is a 16-bit short and ConditionField is passed as a VARIANT. The group
		/// condition and sort direction are sent as enum values.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(31)]
		public virtual extern void AddGroup(short GroupNumber, [In, MarshalAs(UnmanagedType.Struct)] object ConditionField, CRGroupCondition Condition, CRSortDirection SortDirection);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(32)]
		public virtual extern void DeleteGroup(short GroupNumber);
		/// <summary>
		/// Every Preview argument is an Optional VARIANT, so any subset may be supplied and the
		/// rest left out. The result is returned through IDispatch.
		/// </summary>
		[return: MarshalAs(UnmanagedType.IDispatch)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(33)]
		public virtual extern object Preview([Optional, In, MarshalAs(UnmanagedType.Struct)] object Title, [Optional, In, MarshalAs(UnmanagedType.Struct)] object Left, [Optional, In, MarshalAs(UnmanagedType.Struct)] object Top, [Optional, In, MarshalAs(UnmanagedType.Struct)] object Width, [Optional, In, MarshalAs(UnmanagedType.Struct)] object Height, [Optional, In, MarshalAs(UnmanagedType.Struct)] object Style, [Optional, In, MarshalAs(UnmanagedType.Struct)] object ParentWindow);
		/// <summary>
		/// PromptUser is the single Optional VARIANT argument and may be omitted.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(34)]
		public virtual extern void Export([Optional, In, MarshalAs(UnmanagedType.Struct)] object PromptUser);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(35)]
		public virtual extern void CancelPrinting();
		/// <summary>
		/// The subreport is chosen by name, sent as a BSTR, and returned as a dispatch object.
		/// </summary>
		[return: MarshalAs(UnmanagedType.IDispatch)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(36)]
		public virtual extern object OpenSubreport([In, MarshalAs(UnmanagedType.BStr)] string SubreportName);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(37)]
		public virtual extern void DiscardSavedData();
		/// <summary>
		/// All three strings go across as BSTRs in the order driver, printer, port, so swapping
		/// arguments is not caught here.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(38)]
		public virtual extern void SelectPrinter([In, MarshalAs(UnmanagedType.BStr)] string DriverName, [In, MarshalAs(UnmanagedType.BStr)] string PrinterName, [In, MarshalAs(UnmanagedType.BStr)] string PortName);
		/// <summary>
		/// All five print settings are Optional VARIANTs, so prompting, copy count, collation and
		/// the start and stop pages can each be omitted independently.
		/// </summary>
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(39)]
		public virtual extern void PrintOut([Optional, In, MarshalAs(UnmanagedType.Struct)] object PromptUser, [Optional, In, MarshalAs(UnmanagedType.Struct)] object NumberOfCopy, [Optional, In, MarshalAs(UnmanagedType.Struct)] object Collated, [Optional, In, MarshalAs(UnmanagedType.Struct)] object StartPageNumber, [Optional, In, MarshalAs(UnmanagedType.Struct)] object StopPageNumber);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(40)]
		public virtual extern void ClearError();
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(41)]
		public virtual extern void Save([In, MarshalAs(UnmanagedType.BStr)] string ReportFileName);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(42)]
		public virtual extern void ReadRecords();
		/// <summary>
		/// These four properties have getters only. Each is bound by its DispId and returns a typed
		/// interface rather than object.
		/// </summary>
		[DispId(5)]
		public virtual extern Database Database { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
		[DispId(14)]
		public virtual extern ParameterFieldDefinitions ParameterFields { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
		[DispId(27)]
		public virtual extern PageSetup PageSetup { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
		[DispId(28)]
		public virtual extern PrintWindowOptions PrintWindowOptions { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
		/// <summary>
		/// These events are extern. The runtime connects them to the source interface named in
		/// ComSourceInterfaces, so adding a handler subscribes to that COM event source.
		/// </summary>
		public virtual extern event _DReportEvents_StartEventHandler Start;
		public virtual extern event _DReportEvents_StopEventHandler Stop;
		public virtual extern event _DReportEvents_ReadingRecordsEventHandler ReadingRecords;
		public virtual extern event _DReportEvents_FieldMappingEventHandler FieldMapping;
	}
}
