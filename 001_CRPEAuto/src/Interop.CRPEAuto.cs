namespace CRPEAuto
{
  using System;
  using System.Runtime.CompilerServices;
  using System.Runtime.InteropServices;
  using System.Runtime.InteropServices.ComTypes;
  using System.Collections;


  /// <summary>
  /// Late-bound dispatch interface: every call is routed by its DispId, so the numbers must stay
  /// exactly as the engine publishes them; declaration order does not matter for IDispatch.
  /// </summary>
  [ComImport, Guid("66589901-8F68-11D0-AA69-00A0C9274B91"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
  public interface ICRSection
  {

    /// <summary>
    /// The field argument is passed as a VARIANT, so the engine decides what it accepts; the
    /// created object comes back as a raw IDispatch that callers cast to the matching object
    /// interface.
    /// </summary>
    [return: MarshalAs(UnmanagedType.IDispatch)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(9)]
    object CreateDatabaseFieldObject([MarshalAs(UnmanagedType.Struct)] object Field);
    [return: MarshalAs(UnmanagedType.IDispatch)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(10)]
    object CreateFormulaFieldObject([MarshalAs(UnmanagedType.Struct)] object Field);
    [return: MarshalAs(UnmanagedType.IDispatch)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(11)]
    object CreateSummaryFieldObject([MarshalAs(UnmanagedType.Struct)] object Field, CRSummaryType SummaryType);
    [return: MarshalAs(UnmanagedType.IDispatch)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(12)]
    object CreateSpecialVarFieldObject([MarshalAs(UnmanagedType.Struct)] object Field);
    [return: MarshalAs(UnmanagedType.IDispatch)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(13)]
    object CreateParameterFieldObject([MarshalAs(UnmanagedType.Struct)] object Field);
    [return: MarshalAs(UnmanagedType.IDispatch)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(14)]
    object CreateGroupNameFieldObject([MarshalAs(UnmanagedType.Struct)] object Field);
    [return: MarshalAs(UnmanagedType.IDispatch)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(15)]
    object CreateTextObject([MarshalAs(UnmanagedType.BStr)] string Text);
    [return: MarshalAs(UnmanagedType.IDispatch)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(16)]
    object CreatePictureObject([MarshalAs(UnmanagedType.BStr)] string ImageFilePath);
    [return: MarshalAs(UnmanagedType.IDispatch)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(17)]
    object CreateCrossTabObject();
    [return: MarshalAs(UnmanagedType.IDispatch)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(18)]
    object CreateSubreportObject([MarshalAs(UnmanagedType.BStr)] string SubreportFilePath);
    /// <summary>
    /// The cross-tab argument is optional; when omitted, COM interop sends a missing VARIANT rather
    /// than null.
    /// </summary>
    [return: MarshalAs(UnmanagedType.IDispatch)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(19)]
    object CreateGraphObject(CRGraphDataType GraphDataType, [Optional, MarshalAs(UnmanagedType.Struct)] object CrossTabObject);
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(20)]
    void DeleteReportObject([MarshalAs(UnmanagedType.Struct)] object ReportObject);
    /// <summary>
    /// Coordinates are plain integers in the engine's own units; the optional section lets the box
    /// end in a different section from the one it starts in.
    /// </summary>
    [return: MarshalAs(UnmanagedType.IDispatch)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(21)]
    object CreateBoxObject(int Left, int Top, int Right, int Bottom, [Optional, MarshalAs(UnmanagedType.Struct)] object BottomRightSection);
    /// <summary>
    /// As with boxes, the optional end section lets a line span from this section into another.
    /// </summary>
    [return: MarshalAs(UnmanagedType.IDispatch)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(22)]
    object CreateLineObject(int Left, int Top, int Right, int Bottom, [Optional, MarshalAs(UnmanagedType.Struct)] object EndSection);
  }

  /// <summary>
  /// Enumerable collection interface; implementing IEnumerable lets C# foreach use the
  /// DISPID_NEWENUM member below.
  /// </summary>
  [ComImport, TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), Guid("665898F1-8F68-11D0-AA69-00A0C9274B91"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
  public interface ICRSections : System.Collections.IEnumerable
  {
    /// <summary>
    /// DispId -4 is the standard DISPID_NEWENUM, so foreach over the collection calls this member;
    /// the custom marshaler turns the engine's IEnumVARIANT into a .NET IEnumerator.
    /// </summary>
    [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    [DispId(-4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
    new System.Collections.IEnumerator GetEnumerator();

    /// <summary>
    /// Index is a VARIANT, so the engine decides which index types it accepts.
    /// </summary>
    [return: MarshalAs(UnmanagedType.IDispatch)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(5)]
    object Add([MarshalAs(UnmanagedType.Struct)] object Index);
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(6)]
    void Delete([MarshalAs(UnmanagedType.Struct)] object Index);
  }

  /// <summary>
  /// Report-level operations; each method is bound by the DispId shown, not by its position in the
  /// declaration.
  /// </summary>
  [ComImport, Guid("66589891-8F68-11D0-AA69-00A0C9274B91"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
  public interface ICRReport
  {

    /// <summary>
    /// GroupNumber is a short, so values must fit in 16 bits; the condition field travels as a
    /// VARIANT.
    /// </summary>
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(31)]
    void AddGroup(short GroupNumber, [MarshalAs(UnmanagedType.Struct)] object ConditionField, CRGroupCondition Condition, CRSortDirection SortDirection);
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(32)]
    void DeleteGroup(short GroupNumber);
    /// <summary>
    /// Every argument is optional and is sent as a missing VARIANT when left out, so the engine
    /// applies its own defaults; the returned IDispatch is the preview window object.
    /// </summary>
    [return: MarshalAs(UnmanagedType.IDispatch)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(33)]
    object Preview([Optional, MarshalAs(UnmanagedType.Struct)] object Title, [Optional, MarshalAs(UnmanagedType.Struct)] object Left, 
      [Optional, MarshalAs(UnmanagedType.Struct)] object Top, [Optional, MarshalAs(UnmanagedType.Struct)] object Width, 
      [Optional, MarshalAs(UnmanagedType.Struct)] object Height, [Optional, MarshalAs(UnmanagedType.Struct)] object Style, 
      [Optional, MarshalAs(UnmanagedType.Struct)] object ParentWindow);
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(34)]
    void Export([Optional, MarshalAs(UnmanagedType.Struct)] object PromptUser);
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(35)]
    void CancelPrinting();
    [return: MarshalAs(UnmanagedType.IDispatch)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(36)]
    object OpenSubreport([MarshalAs(UnmanagedType.BStr)] string SubreportName);
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(37)]
    void DiscardSavedData();
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(38)]
    void SelectPrinter([MarshalAs(UnmanagedType.BStr)] string DriverName, [MarshalAs(UnmanagedType.BStr)] string PrinterName, 
      [MarshalAs(UnmanagedType.BStr)] string PortName);
    /// <summary>
    /// All print settings are optional VARIANTs; leaving one out lets the engine use its default
    /// for that setting.
    /// </summary>
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(39)]
    void PrintOut([Optional, MarshalAs(UnmanagedType.Struct)] object PromptUser, [Optional, MarshalAs(UnmanagedType.Struct)] object NumberOfCopy, 
      [Optional, MarshalAs(UnmanagedType.Struct)] object Collated, [Optional, MarshalAs(UnmanagedType.Struct)] object StartPageNumber, 
      [Optional, MarshalAs(UnmanagedType.Struct)] object StopPageNumber);
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(40)]
    void ClearError();
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(41)]
    void Save([MarshalAs(UnmanagedType.BStr)] string ReportFileName);
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(42)]
    void ReadRecords();
  }

  [ComImport, Guid("66589CB1-8F68-11D0-AA69-00A0C9274B91"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
  public interface ICRPages : System.Collections.IEnumerable
  {
    /// <summary>
    /// Same DISPID_NEWENUM enumerator as the sections collection; without this member a foreach
    /// over the pages cannot walk the COM collection.
    /// </summary>
    [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    [DispId(-4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
    new System.Collections.IEnumerator GetEnumerator();
  }

  [ComImport, TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), Guid("66589B41-8F68-11D0-AA69-00A0C9274B91"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
  public interface ICRParagraphs : System.Collections.IEnumerable
  {
    [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(-4)]
    new System.Collections.IEnumerator GetEnumerator();
  }

  [ComImport, Guid("66589931-8F68-11D0-AA69-00A0C9274B91"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
  public interface ICRTextObject
  {
    /// <summary>
    /// Start and End mark a character range in the object's text.
    /// </summary>
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(16)]
    void DeleteText(int Start, int End);
    /// <summary>
    /// Position is a character offset into the existing text.
    /// </summary>
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(17)]
    void InsertText(int Position, [MarshalAs(UnmanagedType.BStr)] string Text);
  }

  [ComImport, TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), Guid("665899C1-8F68-11D0-AA69-00A0C9274B91"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
  public interface ICRParameterFieldDefinition
  {
    /// <summary>
    /// ValueType is optional; when omitted the engine picks the value type itself.
    /// </summary>
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(16)]
    void SetCurrentValue([MarshalAs(UnmanagedType.Struct)] object CurrentValue, [Optional, MarshalAs(UnmanagedType.Struct)] object ValueType);
    /// <summary>
    /// Same optional ValueType rule as SetCurrentValue.
    /// </summary>
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(17)]
    void SetDefaultValue([MarshalAs(UnmanagedType.Struct)] object DefaultValue, [Optional, MarshalAs(UnmanagedType.Struct)] object ValueType);
  }

  [ComImport, TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), Guid("66589A11-8F68-11D0-AA69-00A0C9274B91"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
  public interface ICRParameterFieldDefinitions : System.Collections.IEnumerable
  {
    [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    [DispId(-4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
    new System.Collections.IEnumerator GetEnumerator();

    /// <summary>
    /// The name and value type are fixed when the parameter is added; the new definition comes back
    /// as IDispatch.
    /// </summary>
    [return: MarshalAs(UnmanagedType.IDispatch)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(5)]
    object Add([MarshalAs(UnmanagedType.BStr)] string ParameterFieldName, CRFieldValueType ValueType);
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(6)]
    void Delete(int Index);
  }

  [ComImport, TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), Guid("66589911-8F68-11D0-AA69-00A0C9274B91"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
  public interface ICRReportObjects : System.Collections.IEnumerable
  {
    [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    [DispId(-4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
    new System.Collections.IEnumerator GetEnumerator();
  }

  [ComImport, Guid("66589B81-8F68-11D0-AA69-00A0C9274B91"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
  public interface ICRSummaryFieldDefinitions : System.Collections.IEnumerable
  {
    [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    [DispId(-4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
    new System.Collections.IEnumerator GetEnumerator();

    /// <summary>
    /// In this collection Add is DispId 6 and Delete is DispId 5, the reverse of the tab-stop and
    /// parameter collections, so a DispId must never be copied from a neighbouring interface.
    /// </summary>
    [return: MarshalAs(UnmanagedType.IDispatch)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(6)]
    object Add([MarshalAs(UnmanagedType.Struct)] object Field);
    /// <summary>
    /// Delete takes an int index, unlike the sections collection, which takes a VARIANT.
    /// </summary>
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(5)]
    void Delete(int Index);
  }

  [ComImport, Guid("66589BD1-8F68-11D0-AA69-00A0C9274B91"), TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
  public interface ICRTabStops : System.Collections.IEnumerable
  {
    [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    [DispId(-4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
    new System.Collections.IEnumerator GetEnumerator();

    /// <summary>
    /// XOffset is an int and Alignment a short; the 16-bit alignment must match the engine's
    /// signature for the call to succeed.
    /// </summary>
    [return: MarshalAs(UnmanagedType.IDispatch)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(5)]
    object Add(int XOffset, short Alignment);
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(6)]
    void Delete(int Index);
  }

  [ComImport, TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDispatchable), Guid("66589951-8F68-11D0-AA69-00A0C9274B91"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
  public interface ICRSortFields : System.Collections.IEnumerable
  {
    [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType = "System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
    [DispId(-4), MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
    new System.Collections.IEnumerator GetEnumerator();

    /// <summary>
    /// Add and Delete use the same swapped DispIds as the summary field collection; note that the
    /// sort direction comes before the field.
    /// </summary>
    [return: MarshalAs(UnmanagedType.IDispatch)]
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(6)]
    object Add(CRSortDirection SortDirection, [MarshalAs(UnmanagedType.Struct)] object Field);
    [MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall), DispId(5)]
    void Delete(int Index);
  }
}
