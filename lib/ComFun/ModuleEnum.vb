''' <summary>
''' Enums shared by the program (Enum_ExistsRecord is in ModuleEnum.Data.vb).
''' </summary>
Partial Public Module ModuleEnum

    ''' <summary>
    ''' A sales role. The values are the role bits of UserRight.PartType (User.PartType and the other
    ''' role enums use the same bits), so a role can be tested with And; CustomerService stands for the
    ''' document sales and the sales people together.
    ''' </summary>
    Public Enum Enum_SalesType
        Sales = 1
        DocSales = 2
        CustomerService = 3
        TelSales = 4
    End Enum

    ''' <summary>Kinds of illegal prepaid-card use that the illegal-consumption report lists.</summary>
    Public Enum Enum_IllegalType
        CallerIsNotRegisted = 1
        CallerBingTheWrongCard = 2
        OrderHasBeenCanceled = 3
    End Enum

    ''' <summary>crOrder.OrderStatus. Only an opened order lets its cards be topped up.</summary>
    Public Enum Enum_OrderStatus
        Created = 1
        Opened = 2
        Canceled = 3
        Finished = 4
    End Enum

    ''' <summary>The text shown for an order status.</summary>
    Public Function GetOrderStatusDesc(ByVal Status As Enum_OrderStatus) As String
        Select Case Status
            Case Enum_OrderStatus.Created
                Return "未开通"
            Case Enum_OrderStatus.Opened
                Return "已开通"
            Case Enum_OrderStatus.Canceled
                Return "已取消"
            Case Enum_OrderStatus.Finished
                Return "已完成"
            Case Else
                Return CStr(CInt(Status))
        End Select
    End Function

End Module
