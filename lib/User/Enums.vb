''' <summary>
''' A right on a function (pbUserRight.UserRight holds them as bits). Part_* are not rights but the
''' role bits of UserRight.PartType, the same bits as PartType and ComFun.ModuleEnum.Enum_SalesType.
''' </summary>
Public Enum Enum_UserRight
    Add = 1
    Modify = 2
    Delete = 4
    View = 8
    Print = 16
    ''' <summary>Seeing records in lists and combos; its apply rule limits which records.</summary>
    Access_Select = 32
    Copy = 64
    ExportData = 128

    Part_Sales = 1
    Part_DocSales = 2
    Part_TelSales = 4
End Enum

''' <summary>Which records a right reaches (pbUserRight.RightApply).</summary>
Public Enum Enum_UserRightApply
    All = 0
    ''' <summary>Records the user prepared.</summary>
    Self = 1
    ''' <summary>Records prepared by users of the user's group.</summary>
    SameGroup = 2
End Enum

''' <summary>Role bits of UserRight.PartType (see Enum_UserRight).</summary>
Public Enum PartType
    Part_Sales = 1
    Part_DocSales = 2
    Part_TelSales = 4
End Enum

''' <summary>Role bits of UserRight.PartType (see Enum_UserRight).</summary>
Public Enum EmpPartType
    Sales = 1
    DocSales = 2
    TelSales = 4
End Enum

''' <summary>Role bits of UserRight.PartType (see Enum_UserRight).</summary>
Public Enum Enum_UserRightPartType
    PartTypeSales = 1
    PartTypeDocSales = 2
    PartTypeTelSales = 4
End Enum

''' <summary>Role bits of UserRight.PartType (see Enum_UserRight).</summary>
Public Enum Enum_JobPartRight
    销售 = 1
    陪访 = 2
    电销 = 4
End Enum

''' <summary>
''' Role bits of UserRight.PartType whose rights reach only the user's related employees:
''' sales people (the Sales bit) and guests.
''' </summary>
Public Enum Enum_UserRightEmpRange
    SalesRelative = 1
    Guest = 8
End Enum
