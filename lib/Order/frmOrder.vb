Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports ComFun.ModuleCommonFunction
Imports ComFun.ModuleEnum

''' <summary>
''' An order (crOrder) and its phone lines (crOrderTelCode), shown read-only: the lists open it
''' with Action = View, Display(OrderNo) and ShowDialog.
''' </summary>
Public Class frmOrder
    Inherits Form

    ''' <summary>Header columns shown, with their captions.</summary>
    Private Shared ReadOnly HeaderFields As String(,) = {
        {"OrderID", "订单号"}, {"OrderDate", "订单日期"}, {"OrderStatus", "订单状态"},
        {"BusiName", "业务种类"}, {"CustomerID", "客户编号"}, {"CustomerName", "客户名称"},
        {"SalesName", "业务员"}, {"DocSalesName", "跟单员"}, {"TelSalesName", "约洽员"}}

    Private mAction As ComFun.Enum_Action
    ''' <summary>
    ''' Maps each header column name to its read-only box. Display fills a box from the result
    ''' column with the same name, so every key in HeaderFields must match a column or alias of the
    ''' header query.
    ''' </summary>
    Private ReadOnly txtHeader As New Dictionary(Of String, TextBox)
    Private ReadOnly lvTelCode As New ListView

    Public Sub New()
        Text = "订单"
        StartPosition = FormStartPosition.CenterParent
        ShowInTaskbar = False
        MinimizeBox = False
        ClientSize = New Drawing.Size(520, 420)

        ' Lays the fields out two to a row: i Mod 2 picks the left or right half, and i \ 2 picks
        ' the row. For example, i = 5 (CustomerName) goes at x = 8 + 256 = 264 and y = 10 + 2 * 28
        ' = 66. The nine fields take rows y = 10 to 122, which clears the list at y = 150.
        For i As Integer = 0 To HeaderFields.GetLength(0) - 1
            Dim x As Integer = 8 + (i Mod 2) * 256, y As Integer = 10 + (i \ 2) * 28
            Dim lbl As New Label With {.Text = HeaderFields(i, 1), .AutoSize = False, .TextAlign = Drawing.ContentAlignment.MiddleLeft}
            lbl.SetBounds(x, y, 72, 22)
            Dim txt As New TextBox With {.ReadOnly = True}
            txt.SetBounds(x + 74, y, 170, 22)
            Controls.Add(lbl)
            Controls.Add(txt)
            txtHeader.Add(HeaderFields(i, 0), txt)
        Next

        With lvTelCode
            .View = View.Details
            .FullRowSelect = True
            .SetBounds(8, 150, 504, 262)
            .Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            .Columns.Add("序号", 60)
            .Columns.Add("电话号码", 200)
            .Columns.Add("预付费卡号", 200)
        End With
        Controls.Add(lvTelCode)
    End Sub

    ''' <summary>
    ''' What the window is opened for; the lists open it only to view.
    ''' </summary>
    Public Property Action() As ComFun.Enum_Action
        Get
            Return mAction
        End Get
        Set(ByVal Value As ComFun.Enum_Action)
            mAction = Value
        End Set
    End Property

    ''' <summary>
    ''' Shows order OrderNo: its header and its phone lines in line order. An order that does not
    ''' exist leaves the window empty.
    ''' </summary>
    Public Sub Display(ByVal OrderNo As Integer)
        ' Holds two queries that share @OrderNo, and Display reads them as Tables(0) and
        ' Tables(1). The left joins keep the order row even when its business type or an employee
        ' number has no match; those names then come back null and show as "".
        Dim cmd As New SqlCommand("Select crOrder.OrderID, crOrder.OrderDate, crOrder.OrderStatus, pbBusiType.BusiName, " _
            & "crOrder.CustomerID, crOrder.CustomerName, Sales.EmpName As SalesName, DocSales.EmpName As DocSalesName, " _
            & "TelSales.EmpName As TelSalesName From crOrder " _
            & "Left Join pbBusiType On pbBusiType.BusiNo = crOrder.BusiNo " _
            & "Left Join pbEmployee As Sales On Sales.EmpNo = crOrder.SalesNo " _
            & "Left Join pbEmployee As DocSales On DocSales.EmpNo = crOrder.DocSalesNo " _
            & "Left Join pbEmployee As TelSales On TelSales.EmpNo = crOrder.TelSalesNo " _
            & "Where crOrder.OrderNo = @OrderNo " _
            & "Select EntryNo, TelCode, CardID From crOrderTelCode Where OrderNo = @OrderNo Order By EntryNo")
        cmd.Parameters.AddWithValue("@OrderNo", OrderNo)

        ' Clears the window before the lookup. Without this, an order that isn't found would leave
        ' the previous order's header and lines on screen.
        For Each txt As TextBox In txtHeader.Values
            txt.Text = ""
        Next
        lvTelCode.Items.Clear()

        Dim ds As DataSet = GetDataSet(cmd)
        ' Leaves the window empty when the query fails, returns fewer than two tables, or finds no
        ' header row.
        If ds Is Nothing OrElse ds.Tables.Count < 2 OrElse ds.Tables(0).Rows.Count = 0 Then Exit Sub

        Dim dr As DataRow = ds.Tables(0).Rows(0)
        For Each Field As String In txtHeader.Keys
            ' Puts the raw value in every box first, with null shown as "". The next two lines
            ' then replace the date and status values with readable text.
            txtHeader(Field).Text = CStr(vDBNull(dr(Field), ""))
        Next
        ' Shows only the date part, as yyyy-MM-dd. A null date stays "".
        If Not IsDBNull(dr("OrderDate")) Then txtHeader("OrderDate").Text = Format(dr("OrderDate"), "yyyy-MM-dd")
        ' Turns the stored status number into its description through GetOrderStatusDesc.
        If Not IsDBNull(dr("OrderStatus")) Then txtHeader("OrderStatus").Text = GetOrderStatusDesc(CInt(dr("OrderStatus")))
        Text = "订单 - " & txtHeader("OrderID").Text

        ' Adds one row per phone line, already in EntryNo order from the query, with null cells
        ' shown as "".
        For Each drLine As DataRow In ds.Tables(1).Rows
            lvTelCode.Items.Add(New ListViewItem(New String() {
                CStr(vDBNull(drLine("EntryNo"), "")), CStr(vDBNull(drLine("TelCode"), "")), CStr(vDBNull(drLine("CardID"), ""))}))
        Next
    End Sub

End Class
