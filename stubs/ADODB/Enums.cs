// Replacement for the ADO library (ADODB), which is COM and not to be had here.
namespace ADODB
{
    /// <summary>
    /// Each enum holds only some of ADO's members, but with ADO's values.
    /// </summary>
    public enum CursorLocationEnum { adUseClient = 3 }
    public enum CursorTypeEnum { adOpenKeyset = 1, adOpenDynamic = 2, adOpenStatic = 3 }
    public enum LockTypeEnum { adLockUnspecified = -1, adLockOptimistic = 3 }
    public enum ObjectStateEnum { adStateClosed = 0, adStateOpen = 1 }
    public enum CommandTypeEnum { adCmdText = 1 }
    public enum ParameterDirectionEnum { adParamInput = 1 }
    public enum DataTypeEnum
    {
        adSmallInt = 2, adInteger = 3, adSingle = 4, adDouble = 5, adCurrency = 6, adDate = 7, adBoolean = 11, adDecimal = 14,
        adTinyInt = 16, adUnsignedTinyInt = 17, adUnsignedSmallInt = 18, adUnsignedInt = 19, adBigInt = 20,
        adChar = 129, adWChar = 130, adNumeric = 131, adDBDate = 133, adDBTime = 134, adDBTimeStamp = 135,
        adVarChar = 200, adLongVarChar = 201, adVarWChar = 202, adLongVarWChar = 203
    }
}
