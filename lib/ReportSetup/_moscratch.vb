Public Class clsColumns
    Public ReadOnly Property Count As Integer
    Public ReadOnly Property EntryCount As Integer
    Public Sub Add(ByVal Index As Integer, ByVal ColName As String, ByVal Caption As String, ByVal Width As Integer, Optional ByVal Align As C1.Win.C1FlexGrid.TextAlignEnum = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter, Optional ByVal DataType As Enum_ColDataType = Nothing, Optional ByVal ApplyFor As Enum_ColApplyFor = Nothing, Optional ByVal Format As String = "", Optional ByVal p9 As Boolean = False, Optional ByVal p10 As String = "", Optional ByVal p11 As Boolean = False, Optional ByVal p12 As Boolean = False, Optional ByVal p13 As String = "")
    End Sub
End Class
Public Enum Enum_ColDataType
    Text_Normal
    Tel_MoneyShort
    Text_DateTime
    IntegerType
End Enum
Public Enum Enum_ColApplyFor
    List
    Export
End Enum
Namespace clsReportTool
    Class Dummy
    End Class
End Namespace
