/*
 * Lets managed code drive a COM report engine through late-bound IDispatch calls. Dispatch
 * interfaces match each member to the engine by DispId, ComImport classes repeat those same
 * DispIds as extern methods, and coclass interfaces tie each interface to its class so that `new`
 * can create a component. Collections expose DispId -4 through a custom marshaler, so foreach
 * walks the engine's IEnumVARIANT and yields plain objects to cast. Report and preview-window
 * notifications reach .NET handlers as delegates whose ref parameters hand values back to the
 * engine. An event provider tracks each advised sink by its connection cookie and, on teardown,
 * unadvises all of them before it lets go of the connection point.
 */
namespace CRPEAuto
{
  using System;
  using System.Runtime.CompilerServices;
  using System.Runtime.InteropServices;
  using System.Runtime.InteropServices.ComTypes;
  using System.Collections;


  /// <summary>
  /// Every Create member adds a report object to the section and returns it as an object marshaled
  /// from IDispatch, which the caller casts to an interface that object supports. Calls travel
  /// through IDispatch::Invoke with the DispId shown, so the number decides what the engine runs
  /// and the order and names of the members do not. SectionClass repeats the numbers 9 to 22, and
  /// the two lists must stay identical.
  /// </summary>
  [ComImport, Guid("66589901-8F68-11D0-AA69-00A0C9274B91"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
  public interface ICRSection
  {

    /// <summary>
    /// Field is a VARIANT (UnmanagedType.Struct), so any boxed .NET value or COM object can be
    /// passed. The engine decides which kinds it accepts; nothing checks the value on the managed
    /// side. A null Field goes across as an empty VARIANT (VT_EMPTY) rather than failing before the
    /// call.
    /// </summary>
    [return: MarshalAs(UnmanagedType.IDispatch)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(9)]
    object CreateDatabaseFieldObject([MarshalAs(UnmanagedType.Struct)] object Field);
    /// <summary>
    /// Same VARIANT-in, IDispatch-out shape as DispId 9. The return value is a runtime-callable
    /// wrapper, so calling Marshal.ReleaseComObject on it ends its use for every managed reference
    /// that holds that same wrapper.
    /// </summary>
    [return: MarshalAs(UnmanagedType.IDispatch)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(10)]
    object CreateFormulaFieldObject([MarshalAs(UnmanagedType.Struct)] object Field);
    /// <summary>
    /// CRSummaryType declares no members, so callers pass a cast integer such as (CRSummaryType)0.
    /// The value crosses as a 4-byte integer because the enum's underlying type is int.
    /// </summary>
    [return: MarshalAs(UnmanagedType.IDispatch)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(11)]
    object CreateSummaryFieldObject([MarshalAs(UnmanagedType.Struct)] object Field, CRSummaryType SummaryType);
    /// <summary>
    /// Takes one VARIANT and returns one IDispatch object, like the other Create members. Only
    /// DispId 12 separates this call from its neighbours at the engine, because IDispatch::Invoke
    /// sees no method names.
    /// </summary>
    [return: MarshalAs(UnmanagedType.IDispatch)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(12)]
    object CreateSpecialVarFieldObject([MarshalAs(UnmanagedType.Struct)] object Field);
    /// <summary>
    /// A COM object placed in this VARIANT travels as its interface pointer. An object taken from
    /// another collection, such as an element of ICRReport.ParameterFields, can therefore be handed
    /// over without any conversion on the managed side.
    /// </summary>
    [return: MarshalAs(UnmanagedType.IDispatch)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(13)]
    object CreateParameterFieldObject([MarshalAs(UnmanagedType.Struct)] object Field);
    /// <summary>
    /// Field is a VARIANT, as for DispIds 9 to 13. Passing a string and passing a COM object reach
    /// the engine as different VARIANT types (VT_BSTR and VT_DISPATCH), and the engine decides
    /// which of them it accepts.
    /// </summary>
    [return: MarshalAs(UnmanagedType.IDispatch)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(14)]
    object CreateGroupNameFieldObject([MarshalAs(UnmanagedType.Struct)] object Field);
    /// <summary>
    /// Text is copied into a BSTR for the call. By COM convention a null string becomes a null
    /// BSTR, which is read as empty. After creation the text can be changed through
    /// ICRTextObject.InsertText and DeleteText.
    /// </summary>
    [return: MarshalAs(UnmanagedType.IDispatch)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(15)]
    object CreateTextObject([MarshalAs(UnmanagedType.BStr)] string Text);
    /// <summary>
    /// The path goes across only as text in a BSTR. Nothing on the managed side checks that the
    /// file exists before the engine tries to open it.
    /// </summary>
    [return: MarshalAs(UnmanagedType.IDispatch)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(16)]
    object CreatePictureObject([MarshalAs(UnmanagedType.BStr)] string ImageFilePath);
    /// <summary>
    /// Takes no arguments, so the new object starts with the engine's own settings. Any
    /// configuration happens afterwards through the returned IDispatch object.
    /// </summary>
    [return: MarshalAs(UnmanagedType.IDispatch)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(17)]
    object CreateCrossTabObject();
    /// <summary>
    /// SubreportFilePath is a BSTR, like ImageFilePath at DispId 16. Compare
    /// ICRReport.OpenSubreport, which takes a subreport name rather than a file path.
    /// </summary>
    [return: MarshalAs(UnmanagedType.IDispatch)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(18)]
    object CreateSubreportObject([MarshalAs(UnmanagedType.BStr)] string SubreportFilePath);
    /// <summary>
    /// CrossTabObject is [Optional]. If a C# caller omits it, Type.Missing is passed and marshaled
    /// as the VARIANT for "parameter not found"; passing null sends VT_EMPTY instead, and the
    /// engine can tell these two apart. GraphDataType declares no members, so only cast integers
    /// can be sent.
    /// </summary>
    [return: MarshalAs(UnmanagedType.IDispatch)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(19)]
    object CreateGraphObject(CRGraphDataType GraphDataType, [Optional, MarshalAs(UnmanagedType.Struct)] object CrossTabObject);
    /// <summary>
    /// Returns nothing. The caller learns about success only from whether the dispatch call raises
    /// an error, since no value comes back to check.
    /// </summary>
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(20)]
    void DeleteReportObject([MarshalAs(UnmanagedType.Struct)] object ReportObject);
    /// <summary>
    /// Left, Top, Right and Bottom are 32-bit signed values passed through unchanged. Nothing here
    /// checks that Left is at most Right or that Top is at most Bottom. If BottomRightSection is
    /// omitted it goes as a "parameter not found" VARIANT, not as null.
    /// </summary>
    [return: MarshalAs(UnmanagedType.IDispatch)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(21)]
    object CreateBoxObject(int Left, int Top, int Right, int Bottom, [Optional, MarshalAs(UnmanagedType.Struct)] object BottomRightSection);
    /// <summary>
    /// Has the same four-coordinate shape as CreateBoxObject, with EndSection in the optional fifth
    /// position. The DispId is 22 against 21 for CreateBoxObject, and that number is all that
    /// separates the two calls at the engine.
    /// </summary>
    [return: MarshalAs(UnmanagedType.IDispatch)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(22)]
    object CreateLineObject(int Left, int Top, int Right, int Bottom, [Optional, MarshalAs(UnmanagedType.Struct)] object EndSection);
  }

  /// <summary>
  /// The new GetEnumerator hides IEnumerable.GetEnumerator, so foreach over a Sections object calls
  /// DispId -4 on the engine. No Count or indexer is declared on this interface.
  /// </summary>
  [ComImport, TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), Guid("665898F1-8F68-11D0-AA69-00A0C9274B91"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
  public interface ICRSections : System.Collections.IEnumerable
  {
    /// <summary>
    /// EnumeratorToEnumVariantMarshaler turns the IEnumVARIANT that DISPID_NEWENUM (-4) returns
    /// into a System.Collections.IEnumerator. Each Current is the element VARIANT converted to a
    /// .NET object, so COM elements arrive as objects to cast. The full assembly name in the string
    /// must resolve at run time, because the marshaler is loaded from it.
    /// </summary>
    [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    [DispId(-4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
    new System.Collections.IEnumerator GetEnumerator();

    /// <summary>
    /// Index is a VARIANT, so a caller can pass an integer or a string and the engine reads its
    /// type from the VARIANT tag. Add and Delete both take a VARIANT here, unlike the int-indexed
    /// Delete on the other collections.
    /// </summary>
    [return: MarshalAs(UnmanagedType.IDispatch)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(5)]
    object Add([MarshalAs(UnmanagedType.Struct)] object Index);
    /// <summary>
    /// Matches SectionsClass.Delete at DispId 6. If the two numbers ever differed, a call through
    /// the interface and a call through the class would reach different engine members.
    /// </summary>
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(6)]
    void Delete([MarshalAs(UnmanagedType.Struct)] object Index);
  }

  /// <summary>
  /// The methods use DispIds 31 to 42 and the properties use 5, 14, 27 and 28. All of them share
  /// one dispatch space, so no two members declared here may use the same number.
  /// </summary>
  [ComImport, Guid("66589891-8F68-11D0-AA69-00A0C9274B91"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
  public interface ICRReport
  {

    /// <summary>
    /// GroupNumber is a short, marshaled as I2, so its range stops at 32767. ConditionField is a
    /// VARIANT. CRGroupCondition and CRSortDirection declare no members, so callers pass cast
    /// integers such as (CRGroupCondition)0.
    /// </summary>
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(31)]
    void AddGroup(short GroupNumber, [MarshalAs(UnmanagedType.Struct)] object ConditionField, CRGroupCondition Condition, CRSortDirection SortDirection);
    /// <summary>
    /// Takes the same 16-bit group number as AddGroup. A number with no group behind it is
    /// reported, if at all, by the engine and is not caught on the managed side.
    /// </summary>
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(32)]
    void DeleteGroup(short GroupNumber);
    /// <summary>
    /// All seven parameters are optional VARIANTs, so Preview() with no arguments is a valid call.
    /// Positional arguments fill Title, Left, Top, Width, Height, Style and ParentWindow in that
    /// order, and any left out go as "parameter not found". The result is an IDispatch object whose
    /// interface is not declared here, so the caller casts it.
    /// </summary>
    [return: MarshalAs(UnmanagedType.IDispatch)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(33)]
    object Preview([Optional, MarshalAs(UnmanagedType.Struct)] object Title, [Optional, MarshalAs(UnmanagedType.Struct)] object Left, 
      [Optional, MarshalAs(UnmanagedType.Struct)] object Top, [Optional, MarshalAs(UnmanagedType.Struct)] object Width, 
      [Optional, MarshalAs(UnmanagedType.Struct)] object Height, [Optional, MarshalAs(UnmanagedType.Struct)] object Style, 
      [Optional, MarshalAs(UnmanagedType.Struct)] object ParentWindow);
    /// <summary>
    /// PromptUser is a VARIANT, so a C# bool travels as VT_BOOL. Leaving it out sends the
    /// "parameter not found" marker rather than false. ViewClass.Export, by contrast, takes no
    /// argument at all.
    /// </summary>
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(34)]
    void Export([Optional, MarshalAs(UnmanagedType.Struct)] object PromptUser);
    /// <summary>
    /// Takes and returns nothing. It carries DispId 35 between Export (34) and OpenSubreport (36),
    /// and moving that number would send the call to a neighbouring member.
    /// </summary>
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(35)]
    void CancelPrinting();
    /// <summary>
    /// SubreportName is a BSTR, and the result comes back as an IDispatch object. A subreport
    /// therefore reaches managed code only as an object that the caller must cast.
    /// </summary>
    [return: MarshalAs(UnmanagedType.IDispatch)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(36)]
    object OpenSubreport([MarshalAs(UnmanagedType.BStr)] string SubreportName);
    /// <summary>
    /// Neither takes nor returns anything, so its only effect is whatever state the engine changes
    /// for later calls on the same report.
    /// </summary>
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(37)]
    void DiscardSavedData();
    /// <summary>
    /// All three names are required BSTRs. None of them is optional, so a caller that knows only
    /// the printer name still has to supply the other two strings.
    /// </summary>
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(38)]
    void SelectPrinter([MarshalAs(UnmanagedType.BStr)] string DriverName, [MarshalAs(UnmanagedType.BStr)] string PrinterName, 
      [MarshalAs(UnmanagedType.BStr)] string PortName);
    /// <summary>
    /// Differs from ViewClass.PrintOut, which has DispId 13 and no arguments; this one carries
    /// DispId 39 and five optional VARIANTs. For example, PrintOut(false, 2) fills PromptUser and
    /// NumberOfCopy and sends Collated, StartPageNumber and StopPageNumber as "parameter not
    /// found".
    /// </summary>
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(39)]
    void PrintOut([Optional, MarshalAs(UnmanagedType.Struct)] object PromptUser, [Optional, MarshalAs(UnmanagedType.Struct)] object NumberOfCopy, 
      [Optional, MarshalAs(UnmanagedType.Struct)] object Collated, [Optional, MarshalAs(UnmanagedType.Struct)] object StartPageNumber, 
      [Optional, MarshalAs(UnmanagedType.Struct)] object StopPageNumber);
    /// <summary>
    /// Takes and returns nothing. Any error state it clears lives inside the engine and is not
    /// visible through the members declared here.
    /// </summary>
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(40)]
    void ClearError();
    /// <summary>
    /// ReportFileName is passed as a BSTR. The engine writes the file, and any failure reaches
    /// managed code only as an error from the dispatch call.
    /// </summary>
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(41)]
    void Save([MarshalAs(UnmanagedType.BStr)] string ReportFileName);
    /// <summary>
    /// No arguments and no result. The progress of the read is reported through the ReadingRecords
    /// event of _DReportEvents, not through a return value.
    /// </summary>
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(42)]
    void ReadRecords();
    /// <summary>
    /// Members the program reads; their DispIds are ours, not taken from the engine's type library.
    /// </summary>
    [DispId(5)]
    Database Database { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] get; }
    /// <summary>
    /// Returns the collection typed as its coclass interface, so foreach, Count and Add all go
    /// through ICRParameterFieldDefinitions. Each enumerated element is a plain object to cast to
    /// ParameterFieldDefinition.
    /// </summary>
    [DispId(14)]
    ParameterFieldDefinitions ParameterFields { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] get; }
    /// <summary>
    /// The type returned is PageSetup, which has no CoClass attribute and so cannot be created with
    /// new. This getter is the way a PageSetup object is obtained.
    /// </summary>
    [DispId(27)]
    PageSetup PageSetup { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] get; }
    /// <summary>
    /// Returns PrintWindowOptions, which has no CoClass either. Writing HasPrintSetupButton on the
    /// returned object is the one settable member the program declares on it.
    /// </summary>
    [DispId(28)]
    PrintWindowOptions PrintWindowOptions { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] get; }
  }

  /// <summary>
  /// Enumerable only: no Count, indexer or Add is declared, so foreach is the only way to reach the
  /// pages through this interface.
  /// </summary>
  [ComImport, Guid("66589CB1-8F68-11D0-AA69-00A0C9274B91"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
  public interface ICRPages : System.Collections.IEnumerable
  {
    /// <summary>
    /// Same marshaler and DispId -4 as the other collections. Each page comes out of the enumerator
    /// as an object that must be cast before use.
    /// </summary>
    [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    [DispId(-4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
    new System.Collections.IEnumerator GetEnumerator();
  }

  /// <summary>
  /// Like ICRPages, this declares only enumeration, so the paragraphs can be walked but not counted
  /// or indexed through this interface.
  /// </summary>
  [ComImport, TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), Guid("66589B41-8F68-11D0-AA69-00A0C9274B91"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
  public interface ICRParagraphs : System.Collections.IEnumerable
  {
    /// <summary>
    /// The attributes are listed in a different order from the other GetEnumerator declarations,
    /// which changes nothing. DispId -4 is what binds this member.
    /// </summary>
    [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(-4)]
    new System.Collections.IEnumerator GetEnumerator();
  }

  /// <summary>
  /// Both editing calls take 32-bit positions passed through unchanged. Nothing here compares them
  /// with the current length of the text.
  /// </summary>
  [ComImport, Guid("66589931-8F68-11D0-AA69-00A0C9274B91"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
  public interface ICRTextObject
  {
    /// <summary>
    /// Start and End cross as I4 values. No check that Start is at most End happens on this side,
    /// so the engine alone decides what happens with reversed or out-of-range positions.
    /// </summary>
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(16)]
    void DeleteText(int Start, int End);
    /// <summary>
    /// Position is an I4 and Text a BSTR. DispId 17 sits directly after DeleteText's 16, and
    /// TextObjectClass uses the same pair.
    /// </summary>
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(17)]
    void InsertText(int Position, [MarshalAs(UnmanagedType.BStr)] string Text);
  }

  /// <summary>
  /// The two setter methods use DispIds 16 and 17, and the two read-only properties sit at 5 and 9
  /// in the same dispatch space.
  /// </summary>
  [ComImport, TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), Guid("665899C1-8F68-11D0-AA69-00A0C9274B91"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
  public interface ICRParameterFieldDefinition
  {
    /// <summary>
    /// CurrentValue is a VARIANT, so its VT type follows the boxed .NET value; for example, a
    /// string becomes VT_BSTR and an int becomes VT_I4. If ValueType is omitted it travels as
    /// "parameter not found".
    /// </summary>
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(16)]
    void SetCurrentValue([MarshalAs(UnmanagedType.Struct)] object CurrentValue, [Optional, MarshalAs(UnmanagedType.Struct)] object ValueType);
    /// <summary>
    /// Same argument shape as SetCurrentValue, one DispId higher. Swapping the two numbers would
    /// quietly set the default value when the current value was meant, and the other way round.
    /// </summary>
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(17)]
    void SetDefaultValue([MarshalAs(UnmanagedType.Struct)] object DefaultValue, [Optional, MarshalAs(UnmanagedType.Struct)] object ValueType);
    /// <summary>
    /// Members the program reads; their DispIds are ours, not taken from the engine's type library.
    /// </summary>
    [DispId(5)]
    string Name { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
    /// <summary>
    /// Only crStringField is named, so any other type the engine reports arrives as an unnamed enum
    /// value. Comparing it with crStringField still works, and ToString() shows the number.
    /// </summary>
    [DispId(9)]
    CRFieldValueType ValueType { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] get; }
  }

  /// <summary>
  /// The collection used by ICRReport.ParameterFields. It declares enumeration, Add, Delete and a
  /// Count property at DispId 2.
  /// </summary>
  [ComImport, TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), Guid("66589A11-8F68-11D0-AA69-00A0C9274B91"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
  public interface ICRParameterFieldDefinitions : System.Collections.IEnumerable
  {
    /// <summary>
    /// Through this member, foreach over ICRReport.ParameterFields yields each definition as a
    /// plain object that can be cast to ParameterFieldDefinition.
    /// </summary>
    [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    [DispId(-4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
    new System.Collections.IEnumerator GetEnumerator();

    /// <summary>
    /// ValueType crosses as I4. Because crStringField is the only named member, Add(name,
    /// CRFieldValueType.crStringField) passes 0, and any other type needs a cast integer. The new
    /// definition comes back as an IDispatch object.
    /// </summary>
    [return: MarshalAs(UnmanagedType.IDispatch)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(5)]
    object Add([MarshalAs(UnmanagedType.BStr)] string ParameterFieldName, CRFieldValueType ValueType);
    /// <summary>
    /// Index is an int, marshaled as I4, unlike the VARIANT index on ICRSections.Delete. Whether
    /// indexes start at 0 or 1 is not fixed by anything declared here.
    /// </summary>
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(6)]
    void Delete(int Index);
    /// <summary>
    /// Members the program reads; their DispIds are ours, not taken from the engine's type library.
    /// </summary>
    [DispId(2)]
    int Count { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] get; }
  }

  /// <summary>
  /// Enumeration only. Report objects made through the Create members of ICRSection are removed
  /// through ICRSection.DeleteReportObject, not through this collection.
  /// </summary>
  [ComImport, TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), Guid("66589911-8F68-11D0-AA69-00A0C9274B91"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
  public interface ICRReportObjects : System.Collections.IEnumerable
  {
    [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    [DispId(-4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
    new System.Collections.IEnumerator GetEnumerator();
  }

  /// <summary>
  /// Add uses DispId 6 and Delete uses 5, the reverse of ICRSections and ICRTabStops.
  /// SummaryFieldDefinitionsClass keeps the same reversed pair, and changing either side alone
  /// would swap which engine call runs.
  /// </summary>
  [ComImport, Guid("66589B81-8F68-11D0-AA69-00A0C9274B91"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
  public interface ICRSummaryFieldDefinitions : System.Collections.IEnumerable
  {
    [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    [DispId(-4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
    new System.Collections.IEnumerator GetEnumerator();

    /// <summary>
    /// Field is a VARIANT, and the new summary definition is returned as an IDispatch object.
    /// </summary>
    [return: MarshalAs(UnmanagedType.IDispatch)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(6)]
    object Add([MarshalAs(UnmanagedType.Struct)] object Field);
    /// <summary>
    /// Index is a 32-bit int. The reversed DispId 5 is deliberate in the sense that it must match
    /// SummaryFieldDefinitionsClass.Delete.
    /// </summary>
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(5)]
    void Delete(int Index);
  }

  /// <summary>
  /// Add uses DispId 5 and Delete uses 6, with enumeration at -4. TabStopsClass repeats the same
  /// numbers.
  /// </summary>
  [ComImport, Guid("66589BD1-8F68-11D0-AA69-00A0C9274B91"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
  public interface ICRTabStops : System.Collections.IEnumerable
  {
    [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    [DispId(-4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
    new System.Collections.IEnumerator GetEnumerator();

    /// <summary>
    /// XOffset is a 32-bit int, but Alignment is a short marshaled as I2, so a C# int must be cast
    /// down. Values outside -32768..32767 cannot be sent.
    /// </summary>
    [return: MarshalAs(UnmanagedType.IDispatch)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(5)]
    object Add(int XOffset, short Alignment);
    /// <summary>
    /// Takes an int index, as SortFields and SummaryFieldDefinitions do.
    /// </summary>
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(6)]
    void Delete(int Index);
  }

  /// <summary>
  /// Like ICRSummaryFieldDefinitions, Delete is 5 and Add is 6, so the two numbers must be copied
  /// exactly when new members are added here.
  /// </summary>
  [ComImport, TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), Guid("66589951-8F68-11D0-AA69-00A0C9274B91"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
  public interface ICRSortFields : System.Collections.IEnumerable
  {
    [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    [DispId(-4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
    new System.Collections.IEnumerator GetEnumerator();

    /// <summary>
    /// The sort direction comes first and the field second, the reverse of most Add members here.
    /// CRSortDirection declares no members, so the direction is a cast integer.
    /// </summary>
    [return: MarshalAs(UnmanagedType.IDispatch)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(6)]
    object Add(CRSortDirection SortDirection, [MarshalAs(UnmanagedType.Struct)] object Field);
    /// <summary>
    /// Int index marshaled as I4. DispId 5 matches SortFieldsClass.Delete.
    /// </summary>
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(5)]
    void Delete(int Index);
  }
}
namespace CRPEAuto
{
    using System;
	using System.Collections;
	using System.Resources;
	using System.Runtime.InteropServices;
	using Microsoft.Win32;
    
    /// <summary>
    ///Wrapper class for component CRPEAuto.Section
    ///</summary> 
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [global::System.Runtime.InteropServices.GuidAttribute("66589900-8F68-11D0-AA69-00A0C9274B91")]
	public class SectionClass : ICRSection, Section
    {
        /// <summary>
        /// The extern methods with InternalCall have no managed body; the COM interop layer
        /// forwards each call to the wrapped object. Being public virtual, they implicitly
        /// implement the matching members of ICRSection and Section, so a call through the class or
        /// either interface reaches the same DispId.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(9)]
		[return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        public virtual extern object CreateDatabaseFieldObject(
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object Field);

        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(10)]
		[return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        public virtual extern object CreateFormulaFieldObject(
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object Field);

        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(11)]
		[return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        public virtual extern object CreateSummaryFieldObject(
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object Field, 
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.I4)] CRSummaryType SummaryType);

        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(12)]
		[return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        public virtual extern object CreateSpecialVarFieldObject(
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object Field);

        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(13)]
		[return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        public virtual extern object CreateParameterFieldObject(
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object Field);

        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(14)]
		[return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        public virtual extern object CreateGroupNameFieldObject(
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object Field);

        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(15)]
		[return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        public virtual extern object CreateTextObject(
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string Text);

        /// <summary>
        /// Keeps the BSTR marshaling of ICRSection.CreatePictureObject. If the two declarations
        /// differed, a call through the class could send the argument in a different form from a
        /// call through the interface.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(16)]
		[return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        public virtual extern object CreatePictureObject(
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string ImageFilePath);

        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(17)]
		[return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        public virtual extern object CreateCrossTabObject();

        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(18)]
		[return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        public virtual extern object CreateSubreportObject(
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string SubreportFilePath);
        
        /// <summary>
        /// The [Optional] on CrossTabObject lets C# callers of the class also leave it out, giving
        /// the same "parameter not found" VARIANT as through the interface.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(19)]
		[return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        public virtual extern object CreateGraphObject(
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.I4)] CRGraphDataType GraphDataType, 
            [global::System.Runtime.InteropServices.Optional] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object CrossTabObject);

        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(20)]
        public virtual extern void DeleteReportObject(
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object ReportObject);

        /// <summary>
        /// All four coordinates are marked I4 explicitly, the same as the default for int, so
        /// nothing changes relative to ICRSection.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(21)]
		[return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        public virtual extern object CreateBoxObject(
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.I4)] int Left, 
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.I4)] int Top, 
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.I4)] int Right, 
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.I4)] int Bottom, 
            [global::System.Runtime.InteropServices.Optional] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object BottomRightSection);

        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(22)]
		[return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        public virtual extern object CreateLineObject(
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.I4)] int Left, 
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.I4)] int Top, 
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.I4)] int Right, 
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.I4)] int Bottom, 
            [global::System.Runtime.InteropServices.Optional] [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object EndSection);
    }
    
    /// <summary>
    ///Wrapper class for component CRPEAuto.Sections
    ///</summary> 
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [global::System.Runtime.InteropServices.GuidAttribute("665898F0-8F68-11D0-AA69-00A0C9274B91")]
	public class SectionsClass : ICRSections, Sections, System.Collections.IEnumerable
    {
        /// <summary>
        /// Returns the added section as an IDispatch object. The Index VARIANT may carry an integer
        /// or a string, whichever the engine expects.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(5)]
		[return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        public virtual extern object Add(
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object Index);

        /// <summary>
        /// Index is a VARIANT here, unlike the int Index used by the Delete methods on most other
        /// collections, so the types the two accept differ.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(6)]
        public virtual extern void Delete(
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object Index);

        /// <summary>
        /// The class also lists System.Collections.IEnumerable, so this one public method serves as
        /// the enumerator for IEnumerable, ICRSections and Sections alike.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(-4)]
		[return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }

    /// <summary>
    ///Wrapper class for component CRPEAuto.SortFields
    ///</summary> 
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [global::System.Runtime.InteropServices.GuidAttribute("66589950-8F68-11D0-AA69-00A0C9274B91")]
	public class SortFieldsClass : ICRSortFields, SortFields, System.Collections.IEnumerable
    {
        /// <summary>
        /// DispId 5 for Delete, matching ICRSortFields; the order of the two numbers here is the
        /// reverse of SectionsClass.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(5)]
        public virtual extern void Delete(
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.I4)] int Index);

        /// <summary>
        /// The direction is explicitly I4 and the field a VARIANT. A call such as
        /// Add((CRSortDirection)0, field) sends 0 as the direction.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(6)]
		[return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        public virtual extern object Add(
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.I4)] CRSortDirection SortDirection, 
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object Field);

        /// <summary>
        /// Gives SortFieldsClass its foreach support through DispId -4, like the other collection
        /// classes.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(-4)]
		[return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }

    /// <summary>
    ///Wrapper class for component CRPEAuto.SubreportLinks
    ///</summary> 
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [global::System.Runtime.InteropServices.GuidAttribute("66589BB0-8F68-11D0-AA69-00A0C9274B91")]
	public class SubreportLinksClass : ICRSubreportLinks, SubreportLinks, System.Collections.IEnumerable
    {
        /// <summary>
        /// Both fields are VARIANTs in a fixed order, main report first and subreport second.
        /// Swapping the arguments still compiles, since both are object, but sends the fields the
        /// wrong way round.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(5)]
		[return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        public virtual extern object Add(
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object MainReportField, 
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object SubreportField);

        /// <summary>
        /// Int index at DispId 6. Here Delete follows Add's 5, as in SectionsClass, not as in
        /// SortFieldsClass.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(6)]
        public virtual extern void Delete(
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.I4)] int Index);

        /// <summary>
        /// Each link comes out of the enumerator as an object to cast.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(-4)]
		[return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }
    
    /// <summary>
    ///Wrapper class for component CRPEAuto.SummaryFieldDefinitions
    ///</summary> 
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [global::System.Runtime.InteropServices.GuidAttribute("66589B80-8F68-11D0-AA69-00A0C9274B91")]
	public class SummaryFieldDefinitionsClass : ICRSummaryFieldDefinitions, SummaryFieldDefinitions, System.Collections.IEnumerable
    {
        /// <summary>
        /// DispId 5 for Delete, matching the reversed pair on ICRSummaryFieldDefinitions.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(5)]
        public virtual extern void Delete(
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.I4)] int Index);

        /// <summary>
        /// DispId 6 for Add. The single Field VARIANT and the IDispatch result match the interface
        /// declaration.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(6)]
		[return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        public virtual extern object Add(
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object Field);

        /// <summary>
        /// Lets foreach over SummaryFieldDefinitionsClass walk the engine's IEnumVARIANT.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(-4)]
		[return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }

    /// <summary>
    ///Wrapper class for component CRPEAuto.TabStops
    ///</summary> 
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [global::System.Runtime.InteropServices.GuidAttribute("66589BD0-8F68-11D0-AA69-00A0C9274B91")]
	public class TabStopsClass : ICRTabStops, TabStops, System.Collections.IEnumerable
    {
        /// <summary>
        /// The explicit I2 on Alignment fixes the 16-bit width, so the class and ICRTabStops.Add
        /// marshal the same two-byte value.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(5)]
		[return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        public virtual extern object Add(
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.I4)] int XOffset, 
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.I2)] short Alignment);

        /// <summary>
        /// Int index, DispId 6.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(6)]
        public virtual extern void Delete(
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.I4)] int Index);

        /// <summary>
        /// Enumerates the tab stops as objects through DispId -4.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(-4)]
		[return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }
    
    /// <summary>
    ///Wrapper class for component CRPEAuto.TextObject
    ///</summary> 
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [global::System.Runtime.InteropServices.GuidAttribute("66589930-8F68-11D0-AA69-00A0C9274B91")]
	public class TextObjectClass : ICRTextObject, TextObject
    {
        /// <summary>
        /// Start and End are explicitly I4. The DispIds 16 and 17 match ICRTextObject, so calls
        /// through the class and through TextObject reach the same engine members.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(16)]
        public virtual extern void DeleteText(
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.I4)] int Start, 
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.I4)] int End);

        /// <summary>
        /// Position goes as I4 and Text as BSTR, the same as the interface.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(17)]
        public virtual extern void InsertText(
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.I4)] int Position, 
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.BStr)] string Text);
    }

    /// <summary>
    ///Wrapper class for component CRPEAuto.View
    ///</summary> 
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [global::System.Runtime.InteropServices.GuidAttribute("665898A0-8F68-11D0-AA69-00A0C9274B91")]
	public class ViewClass : ICRView, View
    {
        /// <summary>
        /// ViewClass numbers its members from DispId 5 to 14. WindowClass.Close uses 7, which is
        /// its own dispatch table, so the same name carries different numbers on different classes.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(5)]
        public virtual extern void Close();

        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(6)]
        public virtual extern void ShowFirstPage();

        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(7)]
        public virtual extern void ShowLastPage();

        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(8)]
        public virtual extern void ShowPreviousPage();

        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(9)]
        public virtual extern void NextMagnification();

        /// <summary>
        /// Takes no arguments, unlike ICRReport.Export with its optional PromptUser, and runs at
        /// DispId 10 of the view.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(10)]
        public virtual extern void Export();

        /// <summary>
        /// PageNumber is a short sent as I2, so the highest page this call can ask for is 32767.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(11)]
        public virtual extern void ShowNthPage(
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.I2)] short PageNumber);

        /// <summary>
        /// ZoomLevel is also a 16-bit value. Nothing here limits it further, so the engine decides
        /// which levels it accepts.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(12)]
        public virtual extern void ZoomPreviewWindow(
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.I2)] short ZoomLevel);

        /// <summary>
        /// No arguments: there is no copy count or page range, unlike ICRReport.PrintOut.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(13)]
        public virtual extern void PrintOut();

        /// <summary>
        /// Declared last but numbered 14, after the DispIds 5 to 13 above. Position in the class
        /// has no effect, because the DispId alone binds the call.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(14)]
        public virtual extern void ShowNextPage();
    }
    
    /// <summary>
    ///Wrapper class for component CRPEAuto.Views
    ///</summary> 
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [global::System.Runtime.InteropServices.GuidAttribute("665898B0-8F68-11D0-AA69-00A0C9274B91")]
	public class ViewsClass : ICRViews, Views, System.Collections.IEnumerable
    {
        /// <summary>
        /// Views exposes only enumeration, so each view is reached by walking the collection and
        /// casting each object.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(-4)]
		[return: global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        public virtual extern System.Collections.IEnumerator GetEnumerator();
    }

    /// <summary>
    ///Wrapper class for component CRPEAuto.Window
    ///</summary> 
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.ClassInterfaceAttribute(global::System.Runtime.InteropServices.ClassInterfaceType.None)]
    [global::System.Runtime.InteropServices.ComSourceInterfacesAttribute("CRPEAuto._DWindowEvents\0\0")]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [global::System.Runtime.InteropServices.GuidAttribute("665898C0-8F68-11D0-AA69-00A0C9274B91")]
	public class WindowClass : ICRWindow, Window, _DWindowEvents_Event
    {
        /// <summary>
        /// DispId 7 differs from ViewClass.Close at 5, because each COM class has its own dispatch
        /// numbers.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(7)]
        public virtual extern void Close();
        /// <summary>
        /// Declared extern, so add and remove have no managed body here. These twenty events
        /// implement the members of _DWindowEvents_Event, and ComSourceInterfaces names
        /// _DWindowEvents with the double null that ends that list.
        /// </summary>
        public virtual extern event _DWindowEvents_ClosePrintWindowEventHandler ClosePrintWindow;
        /// <summary>
        /// Like every window event, its handler takes only ref bool useDefault, so it carries no
        /// data about the button beyond the fact that the event was raised.
        /// </summary>
        public virtual extern event _DWindowEvents_ExportButtonClickedEventHandler ExportButtonClicked;
        public virtual extern event _DWindowEvents_FirstPageButtonClickedEventHandler FirstPageButtonClicked;
        public virtual extern event _DWindowEvents_LastPageButtonClickedEventHandler LastPageButtonClicked;
        public virtual extern event _DWindowEvents_PrevPageButtonClickedEventHandler PrevPageButtonClicked;
        public virtual extern event _DWindowEvents_NextPageButtonClickedEventHandler NextPageButtonClicked;
        public virtual extern event _DWindowEvents_PrintButtonClickedEventHandler PrintButtonClicked;
        public virtual extern event _DWindowEvents_CancelButtonClickedEventHandler CancelButtonClicked;
        public virtual extern event _DWindowEvents_DeactivatePrintWindowEventHandler DeactivatePrintWindow;
        public virtual extern event _DWindowEvents_ActivatePrintWindowEventHandler ActivatePrintWindow;
        public virtual extern event _DWindowEvents_CloseButtonClickedEventHandler CloseButtonClicked;
        public virtual extern event _DWindowEvents_SearchButtonClickedEventHandler SearchButtonClicked;
        public virtual extern event _DWindowEvents_PrintSetupButtonClickedEventHandler PrintSetupButtonClicked;
        public virtual extern event _DWindowEvents_RefreshButtonClickedEventHandler RefreshButtonClicked;
        /// <summary>
        /// Although the name points to a zoom change, the delegate carries only useDefault, so a
        /// handler receives no zoom level from this event.
        /// </summary>
        public virtual extern event _DWindowEvents_ZoomLevelChangingEventHandler ZoomLevelChanging;
        public virtual extern event _DWindowEvents_GroupTreeButtonClickedEventHandler GroupTreeButtonClicked;
        /// <summary>
        /// No group identifier is passed. A handler learns only that the event fired and can write
        /// useDefault back.
        /// </summary>
        public virtual extern event _DWindowEvents_DrillOnGroupEventHandler DrillOnGroup;
        public virtual extern event _DWindowEvents_DrillOnDetailEventHandler DrillOnDetail;
        public virtual extern event _DWindowEvents_ShowGroupEventHandler ShowGroup;
        /// <summary>
        /// No mouse coordinates or button state come with this event; the handler gets the same
        /// single ref bool as all the others.
        /// </summary>
        public virtual extern event _DWindowEvents_RightMouseClickedEventHandler RightMouseClicked;
    }
    
    /// <summary>
    ///Event interface CRPEAuto._DReportEvents
    ///</summary> 
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(global::System.Runtime.InteropServices.TypeLibTypeFlags.FHidden | global::System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [global::System.Runtime.InteropServices.InterfaceTypeAttribute(global::System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [global::System.Runtime.InteropServices.GuidAttribute("66589893-8F68-11D0-AA69-00A0C9274B91")]
    public interface _DReportEvents
    {
        /// <summary>
        /// Destination is an enum with no named members, so a handler sees only its integer value.
        /// useDefault is passed by reference, so the value the handler leaves in it is copied back
        /// to the engine when the call returns.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1)]
        void Start(
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.I4)] CRPrintingDestination Destination, 
            ref bool useDefault);

        /// <summary>
        /// Both arguments are by value and int-based enums with no named members, so the handler
        /// gets numbers and cannot send anything back.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(2)]
        void Stop(
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.I4)] CRPrintingDestination Destination, 
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.I4)] CRPrintingProgress Status);

        /// <summary>
        /// Reports record-reading progress while the engine pulls data. RecordsRead and
        /// RecordsSelected are 32-bit signed counts, so a count above 2147483647 cannot be
        /// represented. Cancelled and Done are plain bools, which COM interop passes as
        /// VARIANT_BOOL values. ReportName crosses as a VARIANT, so a handler should not
        /// assume it is always a string.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(3)]
        void ReadingRecords(
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.I4)] int RecordsRead, 
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.I4)] int RecordsSelected, 
            bool Cancelled, 
            bool Done, 
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object ReportName);

        /// <summary>
        /// reportFieldArray is a VARIANT passed by reference, so a handler can replace it and the
        /// engine gets the new value. databaseFieldArray is by value, so changes to it are not
        /// returned; useDefault comes back like Start's.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.PreserveSig | global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(4)]
        void FieldMapping(
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] ref object reportFieldArray, 
            [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object databaseFieldArray, 
            ref bool useDefault);
    }

    /// <summary>
    ///Delegate for event CRPEAuto._DReportEvents::Start
    ///</summary> 
    [global::System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _DReportEvents_StartEventHandler(CRPEAuto.CRPrintingDestination Destination, ref bool useDefault);
    
    /// <summary>
    ///Delegate for event CRPEAuto._DReportEvents::Stop
    ///</summary> 
    [global::System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _DReportEvents_StopEventHandler(CRPEAuto.CRPrintingDestination Destination, CRPEAuto.CRPrintingProgress Status);
    
    /// <summary>
    ///Delegate for event CRPEAuto._DReportEvents::ReadingRecords
    ///</summary> 
    [global::System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _DReportEvents_ReadingRecordsEventHandler(int RecordsRead, int RecordsSelected, bool Cancelled, bool Done, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object ReportName);
    
    /// <summary>
    ///Delegate for event CRPEAuto._DReportEvents::FieldMapping
    ///</summary> 
    [global::System.Runtime.InteropServices.ComVisibleAttribute(false)]
    public delegate void _DReportEvents_FieldMappingEventHandler([global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] ref object reportFieldArray, [global::System.Runtime.InteropServices.MarshalAs(global::System.Runtime.InteropServices.UnmanagedType.Struct)] object databaseFieldArray, ref bool useDefault);
}

namespace CRPEAuto
{
  using System.Runtime.CompilerServices;
  using System.Runtime.InteropServices;

  /// <summary>
  /// Coclass interfaces: each shares the IID of its default interface, and New on one creates its
  /// CoClass. No engine can be registered here, so Application points at the stand-in engine
  /// (stubs/CRPEAuto); the other classes are the COM wrappers beside this file.
  /// </summary>
  [ComImport, Guid("66589881-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(ApplicationClass))] public interface Application : ICRApplication { }
  /// <summary>
  /// Each line pairs a coclass interface with its class through CoClass. Because the interface adds
  /// no members, a variable of this type exposes exactly what ICRCrossTabGroups declares.
  /// </summary>
  [ComImport, Guid("66589B91-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(CrossTabGroupsClass))] public interface CrossTabGroups : ICRCrossTabGroups { }
  [ComImport, Guid("66589941-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(DatabaseClass))] public interface Database : ICRDatabase { }
  [ComImport, Guid("66589C51-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(DatabaseFieldDefinitionsClass))] public interface DatabaseFieldDefinitions : ICRDatabaseFieldDefinitions { }
  [ComImport, Guid("66589C31-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(DatabaseLinksClass))] public interface DatabaseLinks : ICRDatabaseLinks { }
  [ComImport, Guid("66589C41-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(DatabaseParametersClass))] public interface DatabaseParameters : ICRDatabaseParameters { }
  [ComImport, Guid("66589C21-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(DatabaseTableClass))] public interface DatabaseTable : ICRDatabaseTable { }
  [ComImport, Guid("665899D1-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(DatabaseTablesClass))] public interface DatabaseTables : ICRDatabaseTables { }
  [ComImport, Guid("66589B51-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(EmbeddedFieldsClass))] public interface EmbeddedFields : ICREmbeddedFields { }
  [ComImport, Guid("66589A51-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(ExportOptionsClass))] public interface ExportOptions : ICRExportOptions { }
  [ComImport, Guid("66589BA1-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(FieldDefinitionsClass))] public interface FieldDefinitions : ICRFieldDefinitions { }
  [ComImport, Guid("66589981-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(FormulaFieldDefinitionClass))] public interface FormulaFieldDefinition : ICRFormulaFieldDefinition { }
  [ComImport, Guid("66589A01-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(FormulaFieldDefinitionsClass))] public interface FormulaFieldDefinitions : ICRFormulaFieldDefinitions { }
  [ComImport, Guid("66589CC1-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(PageClass))] public interface Page : ICRPage { }
  [ComImport, Guid("66589C91-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(PageEngineClass))] public interface PageEngine : ICRPageEngine { }
  [ComImport, Guid("66589CA1-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(PageGeneratorClass))] public interface PageGenerator : ICRPageGenerator { }
  /// <summary>
  /// Uses the same IID as ICRPages, so an enumerated page can be cast to either type and both refer
  /// to the one interface.
  /// </summary>
  [ComImport, Guid("66589CB1-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(PagesClass))] public interface Pages : ICRPages { }
  [ComImport, Guid("66589B41-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(ParagraphsClass))] public interface Paragraphs : ICRParagraphs { }
  [ComImport, Guid("665899C1-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(ParameterFieldDefinitionClass))] public interface ParameterFieldDefinition : ICRParameterFieldDefinition { }
  [ComImport, Guid("66589A11-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(ParameterFieldDefinitionsClass))] public interface ParameterFieldDefinitions : ICRParameterFieldDefinitions { }
  /// <summary>
  /// Report is the type ICRReport.Database-style getters elsewhere do not return; it is the entry
  /// point from which Database, ParameterFields, PageSetup and PrintWindowOptions are read.
  /// </summary>
  [ComImport, Guid("66589891-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(ReportClass))] public interface Report : ICRReport { }
  [ComImport, Guid("66589911-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(ReportObjectsClass))] public interface ReportObjects : ICRReportObjects { }
  /// <summary>
  /// Section is also what CreateBoxObject's BottomRightSection and CreateLineObject's EndSection
  /// receive as VARIANTs, since a Section object placed in a VARIANT travels as its interface
  /// pointer.
  /// </summary>
  [ComImport, Guid("66589901-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(SectionClass))] public interface Section : ICRSection { }
  [ComImport, Guid("665898F1-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(SectionsClass))] public interface Sections : ICRSections { }
  [ComImport, Guid("66589951-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(SortFieldsClass))] public interface SortFields : ICRSortFields { }
  [ComImport, Guid("66589BB1-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(SubreportLinksClass))] public interface SubreportLinks : ICRSubreportLinks { }
  [ComImport, Guid("66589B81-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(SummaryFieldDefinitionsClass))] public interface SummaryFieldDefinitions : ICRSummaryFieldDefinitions { }
  [ComImport, Guid("66589BD1-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(TabStopsClass))] public interface TabStops : ICRTabStops { }
  [ComImport, Guid("66589931-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(TextObjectClass))] public interface TextObject : ICRTextObject { }
  [ComImport, Guid("665898A1-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(ViewClass))] public interface View : ICRView { }
  [ComImport, Guid("665898B1-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(ViewsClass))] public interface Views : ICRViews { }
  /// <summary>
  /// The events are declared on _DWindowEvents_Event, which WindowClass implements. Handlers
  /// therefore attach through a WindowClass reference or a cast to that interface.
  /// </summary>
  [ComImport, Guid("665898C1-8F68-11D0-AA69-00A0C9274B91"), CoClass(typeof(WindowClass))] public interface Window : ICRWindow { }

  /// <summary>
  /// Page setup and preview window settings of a report, as the program reads them; these IIDs and
  /// DispIds are ours, not taken from the engine's type library.
  /// </summary>
  [ComImport, Guid("37D5D4F9-ECB9-4B1F-BFE7-19526A752DB9"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
  public interface ICRPageSetup
  {
    /// <summary>
    /// Only crDefaultPaperOrientation is named, so its value is 0. Any other orientation the engine
    /// reports comes through as an unnamed number.
    /// </summary>
    [DispId(1)]
    CRPaperOrientation PaperOrientation { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] get; }
    /// <summary>
    /// Read-only, like PaperOrientation. crDefaultPaperSize is 0, and other sizes arrive as plain
    /// numbers.
    /// </summary>
    [DispId(2)]
    CRPaperSize PaperSize { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] get; }
  }
  /// <summary>
  /// Has no CoClass attribute, so `new PageSetup()` does not compile, and ICRReport.PageSetup is
  /// where such objects come from. It shares its IID with ICRPageSetup.
  /// </summary>
  [ComImport, Guid("37D5D4F9-ECB9-4B1F-BFE7-19526A752DB9")] public interface PageSetup : ICRPageSetup { }

  [ComImport, Guid("115061D3-AE1A-4975-B9FF-A138F7FC60EB"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
  public interface ICRPrintWindowOptions
  {
    /// <summary>
    /// Readable and writable. A C# bool crosses IDispatch as VARIANT_BOOL, so true travels as -1
    /// and false as 0.
    /// </summary>
    [DispId(1)]
    bool HasPrintSetupButton { [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)] set; }
  }
  /// <summary>
  /// Like PageSetup, it has no CoClass, so it is reached only through ICRReport.PrintWindowOptions.
  /// </summary>
  [ComImport, Guid("115061D3-AE1A-4975-B9FF-A138F7FC60EB")] public interface PrintWindowOptions : ICRPrintWindowOptions { }

  /// <summary>
  /// Engine enums, passed as I4; only the members the program names are declared.
  /// </summary>
  public enum CRFieldValueType { crStringField }
  /// <summary>
  /// The first member takes 0, so crDefaultPaperOrientation is 0. The same holds for crStringField
  /// and crDefaultPaperSize on the neighbouring lines.
  /// </summary>
  public enum CRPaperOrientation { crDefaultPaperOrientation }
  public enum CRPaperSize { crDefaultPaperSize }
  /// <summary>
  /// The enums from here down declare no members. Their default value is still 0, and any int can
  /// be cast to them and passed as I4.
  /// </summary>
  public enum CRGraphDataType { }
  public enum CRGroupCondition { }
  public enum CRHTMLPageStyle { }
  public enum CRHTMLToolbarStyle { }
  public enum CRPrintingDestination { }
  public enum CRPrintingProgress { }
  public enum CRRenderResultType { }
  public enum CRReportKind { }
  public enum CRSearchDirection { }
  public enum CRSortDirection { }
  public enum CRSummaryType { }

  /// <summary>
  /// .NET view of the report's _DReportEvents source interface.
  /// </summary>
  [ComVisible(false), TypeLibType(TypeLibTypeFlags.FHidden)]
  public interface _DReportEvents_Event
  {
    /// <summary>
    /// Its handler receives the destination and may write useDefault. The parameters match
    /// _DReportEvents.Start at DispId 1, one for one.
    /// </summary>
    event _DReportEvents_StartEventHandler Start;
    /// <summary>
    /// Its handler receives two enums with no named members, so code that branches on Status
    /// compares against cast integers.
    /// </summary>
    event _DReportEvents_StopEventHandler Stop;
    /// <summary>
    /// RecordsRead, RecordsSelected, Cancelled and Done all arrive by value, so assigning to them
    /// in a handler changes nothing on the engine's side.
    /// </summary>
    event _DReportEvents_ReadingRecordsEventHandler ReadingRecords;
    /// <summary>
    /// The only report event with two ref parameters. A handler can replace reportFieldArray and
    /// set useDefault, and both return to the engine.
    /// </summary>
    event _DReportEvents_FieldMappingEventHandler FieldMapping;
  }

  /// <summary>
  /// .NET view of the preview window's _DWindowEvents source interface.
  /// </summary>
  [ComVisible(false), TypeLibType(TypeLibTypeFlags.FHidden)]
  public interface _DWindowEvents_Event
  {
    /// <summary>
    /// Twenty events, each typed by a delegate of the same ref bool shape. The order here matches
    /// the extern events on WindowClass.
    /// </summary>
    event _DWindowEvents_ClosePrintWindowEventHandler ClosePrintWindow;
    event _DWindowEvents_ExportButtonClickedEventHandler ExportButtonClicked;
    event _DWindowEvents_FirstPageButtonClickedEventHandler FirstPageButtonClicked;
    event _DWindowEvents_LastPageButtonClickedEventHandler LastPageButtonClicked;
    event _DWindowEvents_PrevPageButtonClickedEventHandler PrevPageButtonClicked;
    event _DWindowEvents_NextPageButtonClickedEventHandler NextPageButtonClicked;
    /// <summary>
    /// Printing from the preview window is reported here with only useDefault, without the copy or
    /// page arguments that ICRReport.PrintOut takes.
    /// </summary>
    event _DWindowEvents_PrintButtonClickedEventHandler PrintButtonClicked;
    event _DWindowEvents_CancelButtonClickedEventHandler CancelButtonClicked;
    event _DWindowEvents_DeactivatePrintWindowEventHandler DeactivatePrintWindow;
    event _DWindowEvents_ActivatePrintWindowEventHandler ActivatePrintWindow;
    event _DWindowEvents_CloseButtonClickedEventHandler CloseButtonClicked;
    event _DWindowEvents_SearchButtonClickedEventHandler SearchButtonClicked;
    event _DWindowEvents_PrintSetupButtonClickedEventHandler PrintSetupButtonClicked;
    event _DWindowEvents_RefreshButtonClickedEventHandler RefreshButtonClicked;
    /// <summary>
    /// Grouped with the other window events, it passes only useDefault, as the delegate declared
    /// for it shows.
    /// </summary>
    event _DWindowEvents_ZoomLevelChangingEventHandler ZoomLevelChanging;
    event _DWindowEvents_GroupTreeButtonClickedEventHandler GroupTreeButtonClicked;
    event _DWindowEvents_DrillOnGroupEventHandler DrillOnGroup;
    event _DWindowEvents_DrillOnDetailEventHandler DrillOnDetail;
    event _DWindowEvents_ShowGroupEventHandler ShowGroup;
    event _DWindowEvents_RightMouseClickedEventHandler RightMouseClicked;
  }

  /// <summary>
  /// Every window delegate has the same single ref bool useDefault parameter. They remain separate
  /// types, so a method can be attached to several events, but the delegate instances cannot be
  /// assigned across event types.
  /// </summary>
  [ComVisible(false)] public delegate void _DWindowEvents_ClosePrintWindowEventHandler(ref bool useDefault);
  [ComVisible(false)] public delegate void _DWindowEvents_ExportButtonClickedEventHandler(ref bool useDefault);
  [ComVisible(false)] public delegate void _DWindowEvents_FirstPageButtonClickedEventHandler(ref bool useDefault);
  [ComVisible(false)] public delegate void _DWindowEvents_LastPageButtonClickedEventHandler(ref bool useDefault);
  [ComVisible(false)] public delegate void _DWindowEvents_PrevPageButtonClickedEventHandler(ref bool useDefault);
  [ComVisible(false)] public delegate void _DWindowEvents_NextPageButtonClickedEventHandler(ref bool useDefault);
  [ComVisible(false)] public delegate void _DWindowEvents_PrintButtonClickedEventHandler(ref bool useDefault);
  [ComVisible(false)] public delegate void _DWindowEvents_CancelButtonClickedEventHandler(ref bool useDefault);
  [ComVisible(false)] public delegate void _DWindowEvents_DeactivatePrintWindowEventHandler(ref bool useDefault);
  [ComVisible(false)] public delegate void _DWindowEvents_ActivatePrintWindowEventHandler(ref bool useDefault);
  [ComVisible(false)] public delegate void _DWindowEvents_CloseButtonClickedEventHandler(ref bool useDefault);
  [ComVisible(false)] public delegate void _DWindowEvents_SearchButtonClickedEventHandler(ref bool useDefault);
  [ComVisible(false)] public delegate void _DWindowEvents_PrintSetupButtonClickedEventHandler(ref bool useDefault);
  [ComVisible(false)] public delegate void _DWindowEvents_RefreshButtonClickedEventHandler(ref bool useDefault);
  [ComVisible(false)] public delegate void _DWindowEvents_ZoomLevelChangingEventHandler(ref bool useDefault);
  [ComVisible(false)] public delegate void _DWindowEvents_GroupTreeButtonClickedEventHandler(ref bool useDefault);
  [ComVisible(false)] public delegate void _DWindowEvents_DrillOnGroupEventHandler(ref bool useDefault);
  [ComVisible(false)] public delegate void _DWindowEvents_DrillOnDetailEventHandler(ref bool useDefault);
  [ComVisible(false)] public delegate void _DWindowEvents_ShowGroupEventHandler(ref bool useDefault);
  /// <summary>
  /// ComVisible(false) keeps these delegate types out of what COM sees; they exist only for .NET
  /// subscribers.
  /// </summary>
  [ComVisible(false)] public delegate void _DWindowEvents_RightMouseClickedEventHandler(ref bool useDefault);

  /// <summary>
  /// One advised sink: its Advise cookie and the delegate of the single event it serves.
  /// </summary>
  [ClassInterface(ClassInterfaceType.None)]
  internal sealed class _DWindowEvents_SinkHelper
  {
    /// <summary>
    /// The cookie that Advise returned for this sink. Finalize passes it to Unadvise, so it must be
    /// the value from the connection the sink was advised on.
    /// </summary>
    public int m_dwCookie;
    /// <summary>
    /// One delegate field per window event. Each field has its event's own delegate type, so a
    /// helper can hold a handler only in the field that matches that type.
    /// </summary>
    public _DWindowEvents_ClosePrintWindowEventHandler m_ClosePrintWindowDelegate;
    public _DWindowEvents_ExportButtonClickedEventHandler m_ExportButtonClickedDelegate;
    public _DWindowEvents_FirstPageButtonClickedEventHandler m_FirstPageButtonClickedDelegate;
    public _DWindowEvents_LastPageButtonClickedEventHandler m_LastPageButtonClickedDelegate;
    public _DWindowEvents_PrevPageButtonClickedEventHandler m_PrevPageButtonClickedDelegate;
    public _DWindowEvents_NextPageButtonClickedEventHandler m_NextPageButtonClickedDelegate;
    public _DWindowEvents_PrintButtonClickedEventHandler m_PrintButtonClickedDelegate;
    public _DWindowEvents_CancelButtonClickedEventHandler m_CancelButtonClickedDelegate;
    public _DWindowEvents_DeactivatePrintWindowEventHandler m_DeactivatePrintWindowDelegate;
    public _DWindowEvents_ActivatePrintWindowEventHandler m_ActivatePrintWindowDelegate;
    public _DWindowEvents_CloseButtonClickedEventHandler m_CloseButtonClickedDelegate;
    public _DWindowEvents_SearchButtonClickedEventHandler m_SearchButtonClickedDelegate;
    public _DWindowEvents_PrintSetupButtonClickedEventHandler m_PrintSetupButtonClickedDelegate;
    public _DWindowEvents_RefreshButtonClickedEventHandler m_RefreshButtonClickedDelegate;
    public _DWindowEvents_ZoomLevelChangingEventHandler m_ZoomLevelChangingDelegate;
    public _DWindowEvents_GroupTreeButtonClickedEventHandler m_GroupTreeButtonClickedDelegate;
    public _DWindowEvents_DrillOnGroupEventHandler m_DrillOnGroupDelegate;
    public _DWindowEvents_DrillOnDetailEventHandler m_DrillOnDetailDelegate;
    public _DWindowEvents_ShowGroupEventHandler m_ShowGroupDelegate;
    public _DWindowEvents_RightMouseClickedEventHandler m_RightMouseClickedDelegate;
  }

  /// <summary>
  /// The events of _DWindowEvents_Event, handed to the add_/remove_ methods; Finalize unadvises every
  /// sink still connected and releases the connection point.
  /// </summary>
  internal sealed partial class _DWindowEvents_EventProvider
  {
    /// <summary>
    /// Each explicit event forwards subscribing and unsubscribing to an add_/remove_ method pair on
    /// this provider. Because the implementation is explicit, these events can be reached only
    /// through a _DWindowEvents_Event reference, not through the provider type.
    /// </summary>
    event _DWindowEvents_ClosePrintWindowEventHandler _DWindowEvents_Event.ClosePrintWindow { add { add_ClosePrintWindow(value); } remove { remove_ClosePrintWindow(value); } }
    event _DWindowEvents_ExportButtonClickedEventHandler _DWindowEvents_Event.ExportButtonClicked { add { add_ExportButtonClicked(value); } remove { remove_ExportButtonClicked(value); } }
    event _DWindowEvents_FirstPageButtonClickedEventHandler _DWindowEvents_Event.FirstPageButtonClicked { add { add_FirstPageButtonClicked(value); } remove { remove_FirstPageButtonClicked(value); } }
    event _DWindowEvents_LastPageButtonClickedEventHandler _DWindowEvents_Event.LastPageButtonClicked { add { add_LastPageButtonClicked(value); } remove { remove_LastPageButtonClicked(value); } }
    event _DWindowEvents_PrevPageButtonClickedEventHandler _DWindowEvents_Event.PrevPageButtonClicked { add { add_PrevPageButtonClicked(value); } remove { remove_PrevPageButtonClicked(value); } }
    event _DWindowEvents_NextPageButtonClickedEventHandler _DWindowEvents_Event.NextPageButtonClicked { add { add_NextPageButtonClicked(value); } remove { remove_NextPageButtonClicked(value); } }
    event _DWindowEvents_PrintButtonClickedEventHandler _DWindowEvents_Event.PrintButtonClicked { add { add_PrintButtonClicked(value); } remove { remove_PrintButtonClicked(value); } }
    event _DWindowEvents_CancelButtonClickedEventHandler _DWindowEvents_Event.CancelButtonClicked { add { add_CancelButtonClicked(value); } remove { remove_CancelButtonClicked(value); } }
    event _DWindowEvents_DeactivatePrintWindowEventHandler _DWindowEvents_Event.DeactivatePrintWindow { add { add_DeactivatePrintWindow(value); } remove { remove_DeactivatePrintWindow(value); } }
    /// <summary>
    /// Routes ActivatePrintWindow to add_ActivatePrintWindow and remove_ActivatePrintWindow. A
    /// handler removed with a different delegate instance than the one added stays attached, as
    /// with any .NET event.
    /// </summary>
    event _DWindowEvents_ActivatePrintWindowEventHandler _DWindowEvents_Event.ActivatePrintWindow { add { add_ActivatePrintWindow(value); } remove { remove_ActivatePrintWindow(value); } }
    event _DWindowEvents_CloseButtonClickedEventHandler _DWindowEvents_Event.CloseButtonClicked { add { add_CloseButtonClicked(value); } remove { remove_CloseButtonClicked(value); } }
    event _DWindowEvents_SearchButtonClickedEventHandler _DWindowEvents_Event.SearchButtonClicked { add { add_SearchButtonClicked(value); } remove { remove_SearchButtonClicked(value); } }
    event _DWindowEvents_PrintSetupButtonClickedEventHandler _DWindowEvents_Event.PrintSetupButtonClicked { add { add_PrintSetupButtonClicked(value); } remove { remove_PrintSetupButtonClicked(value); } }
    event _DWindowEvents_RefreshButtonClickedEventHandler _DWindowEvents_Event.RefreshButtonClicked { add { add_RefreshButtonClicked(value); } remove { remove_RefreshButtonClicked(value); } }
    event _DWindowEvents_ZoomLevelChangingEventHandler _DWindowEvents_Event.ZoomLevelChanging { add { add_ZoomLevelChanging(value); } remove { remove_ZoomLevelChanging(value); } }
    event _DWindowEvents_GroupTreeButtonClickedEventHandler _DWindowEvents_Event.GroupTreeButtonClicked { add { add_GroupTreeButtonClicked(value); } remove { remove_GroupTreeButtonClicked(value); } }
    event _DWindowEvents_DrillOnGroupEventHandler _DWindowEvents_Event.DrillOnGroup { add { add_DrillOnGroup(value); } remove { remove_DrillOnGroup(value); } }
    event _DWindowEvents_DrillOnDetailEventHandler _DWindowEvents_Event.DrillOnDetail { add { add_DrillOnDetail(value); } remove { remove_DrillOnDetail(value); } }
    event _DWindowEvents_ShowGroupEventHandler _DWindowEvents_Event.ShowGroup { add { add_ShowGroup(value); } remove { remove_ShowGroup(value); } }
    /// <summary>
    /// The last of the twenty forwarding pairs. A new window event needs a line here, a delegate
    /// field in _DWindowEvents_SinkHelper and an extern event on WindowClass, all with the same
    /// name.
    /// </summary>
    event _DWindowEvents_RightMouseClickedEventHandler _DWindowEvents_Event.RightMouseClicked { add { add_RightMouseClicked(value); } remove { remove_RightMouseClicked(value); } }

#pragma warning disable 0465
    /// <summary>
    /// Unadvises every sink still recorded and releases the connection point. The fields are
    /// cleared afterwards, so a second call finds nothing to do. Warning 0465, which C# raises for
    /// a method named Finalize, is switched off for this declaration only.
    /// </summary>
    public void Finalize()
#pragma warning restore 0465
    {
      // Holds the provider's own lock so that the null check, the unadvise loop and the clearing
      // of both fields run as one step against other code that locks the same instance.
      lock (this)
      {
        // A null connection point means no sink was ever connected or the teardown has already
        // run. Returning here makes a repeated call a no-op.
        if (m_ConnectionPoint == null) return;
        // Each element is cast to _DWindowEvents_SinkHelper by the foreach, so the list may hold
        // nothing else. Its cookie tells the connection point which advise to undo; this runs
        // before the release on the next line, while the connection point is still usable.
        foreach (_DWindowEvents_SinkHelper tmpHelper in m_aEventSinkHelpers) m_ConnectionPoint.Unadvise(tmpHelper.m_dwCookie);
        // Decrements the runtime-callable wrapper's reference count on the connection point after
        // every sink has been unadvised. The object must not be used through this reference again.
        Marshal.ReleaseComObject(m_ConnectionPoint);
        // Clearing the field is what makes a later call stop at the null check instead of
        // unadvising again.
        m_ConnectionPoint = null;
        // Drops the helper list together with the connection point, so the two fields are null
        // together after teardown.
        m_aEventSinkHelpers = null;
      }
    }
  }
}
