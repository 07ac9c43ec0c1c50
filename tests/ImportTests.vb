Imports System.IO
Imports ComFun.ModuleCommonFunction
Imports Infragistics.Win.UltraWinEditors

''' <summary>
''' The imports of daily card figures (frmImportPrepayCardEndAmount and its 200 twin) through each form's own
''' update path, on a new database with a ledger date of 2024-03-05. A file can't be chosen in a test's dialog,
''' so the grid is loaded from the file as DoOpenDataFile loads it once the dialog closes.
''' </summary>
Public Class ImportTests
    Inherits TestDatabase

    ''' <summary>
    ''' Each test instance gets its own temporary data file, so runs do not share one.
    ''' </summary>
    Private ReadOnly mData As String = Path.Combine(Path.GetTempPath(), "im" & Guid.NewGuid().ToString("N") & ".txt")
    Private ReadOnly mHistory As String = Path.Combine(Application.StartupPath, "ImportHistory")
    ''' <summary>
    ''' Field initializers run for each instance before the constructor, so this list holds the
    ''' history files as they were before the test; Dispose removes only files the test added.
    ''' </summary>
    Private ReadOnly mHistoryBefore As String() = If(Directory.Exists(mHistory), Directory.GetFiles(mHistory), Nothing)

    Public Sub New()
        ' Sets the ledger date to 2024-03-05. An import on any other date writes nothing, as the
        ' first test shows.
        Exec("Update pbSystemParam Set ParamValue = '2024-03-05 00:00:00' Where ParamName = 'CR_Period'")
        ' Cards C1, C2, C3 in an order of business 1, D1 in an order of business 3 (200), C9 in no order.
        Exec("Insert Into crPrepayCard(CardNo, CardID, IsUsed, BusiNo) Values(1,'C1',1,1),(2,'C2',1,1),(3,'C3',1,1),(4,'D1',1,3),(9,'C9',0,1)")
        Exec("Insert Into crOrder(OrderNo, OrderID, BusiNo) Values(1,'O1',1),(2,'O2',3)")
        ' Every card except C9 serves one phone. D1's order belongs to business 3, and the others'
        ' order belongs to business 1.
        Exec("Insert Into crOrderTelCode(OrderNo, EntryNo, TelCode, CardNo, CardID) Values(1,1,'81',1,'C1'),(1,2,'82',2,'C2'),(1,3,'83',3,'C3'),(2,1,'84',4,'D1')")
    End Sub

    ''' <summary>
    ''' If the history folder did not exist before the test, the whole folder is removed; otherwise
    ''' only the files that are new since the snapshot are deleted.
    ''' </summary>
    Public Overrides Sub Dispose()
        MyBase.Dispose()
        File.Delete(mData)
        If mHistoryBefore Is Nothing Then
            If Directory.Exists(mHistory) Then Directory.Delete(mHistory, True)
        Else
            For Each f As String In Directory.GetFiles(mHistory).Except(mHistoryBefore)
                File.Delete(f)
            Next
        End If
    End Sub

    ''' <summary>
    ''' A typed wrapper over the base Ctl, declared Overloads so that the untyped version stays
    ''' callable.
    ''' </summary>
    Private Shared Overloads Function Ctl(Of T)(ByVal frm As Form, ByVal Name As String) As T
        Return CType(Ctl(frm, Name), T)
    End Function

    ''' <summary>Clicks the form's button while answering each message box it raises with the given buttons.</summary>
    Private Shared Sub Click(ByVal frm As Form, ByVal Button As String, ParamArray Answers() As String)
        Dim n As Integer = 0
        ' A WinForms timer ticks on the UI thread. While PerformClick waits in a message box's
        ' modal loop, the timer still ticks and presses the button whose text is the next answer.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                   If Not f.Modal Then Continue For
                                   ' Any modal form without a button of that text makes First
                                   ' throw.
                                   f.Controls.OfType(Of Button)().First(Function(b) b.Text = Answers(n)).PerformClick()
                                   n += 1
                                   ' The timer stops after the last answer, so later ticks press
                                   ' nothing.
                                   If n = Answers.Length Then t.Stop()
                               Next
                           End Sub
        If Answers.Length > 0 Then t.Start()
        Ctl(Of Button)(frm, Button).PerformClick()
        t.Dispose()
        ' Checks that one message box appeared for each expected answer, no fewer.
        Assert.Equal(Answers.Length, n)
    End Sub

    ''' <summary>Shows the form on the ledger date with the given business type and import type chosen.</summary>
    Private Shared Function Open(ByVal frm As Form, ByVal BusiNo As Integer, ByVal ImportType As String) As Form
        ' Show runs the form's Load before the controls below are set.
        frm.Show()
        Dim ucmb As UltraComboEditor = Ctl(Of UltraComboEditor)(frm, "ucmbBusiType")
        ' The item is chosen by its DataValue, the business number, not by its position; First
        ' throws if no item has that number.
        ucmb.SelectedIndex = Enumerable.Range(0, ucmb.Items.Count).First(Function(i) CInt(ucmb.Items(i).DataValue) = BusiNo)
        Dim uopt As UltraOptionSet = Ctl(Of UltraOptionSet)(frm, "uoptImportType")
        uopt.CheckedIndex = Enumerable.Range(0, uopt.Items.Count).First(Function(i) uopt.Items(i).DisplayText = ImportType)
        Ctl(Of UltraDateTimeEditor)(frm, "udtImportDate").DateTime = #3/5/2024#
        Return frm
    End Function

    ''' <summary>The lines of mData, loaded as DoOpenDataFile loads the chosen file; returns the grid.</summary>
    Private Function LoadData(ByVal frm As Form, ParamArray Lines() As String) As C1.Win.C1FlexGrid.C1FlexGrid
        ' The grid is emptied down to its fixed rows before the tab-separated lines are loaded, so
        ' rows from an earlier load do not remain.
        File.WriteAllLines(mData, Lines)
        Dim vs As C1.Win.C1FlexGrid.C1FlexGrid = Ctl(Of C1.Win.C1FlexGrid.C1FlexGrid)(frm, "vsEnd")
        vs.Rows.Count = vs.Rows.Fixed
        vs.LoadGrid(mData, C1.Win.C1FlexGrid.FileFormatEnum.TextTab, C1.Win.C1FlexGrid.FileFlags.None)
        ' Five columns are kept whatever the file held, so the form has column 3 to write each
        ' line's result into.
        vs.Cols.Count = 5
        Return vs
    End Function

    <Fact>
    Public Sub EndAmountFileIsImportedOnTheLedgerDateOnlyAndBadCardsAreMarkedNotWritten()
        Using frm As Form = Open(New frmImportPrepayCardEndAmount, 1, "余额")
            Dim vs As C1.Win.C1FlexGrid.C1FlexGrid = LoadData(frm, "C1" & vbTab & "12.5", "C9" & vbTab & "3", "NOPE" & vbTab & "1", "C2" & vbTab)

            ' 03-04 is not the ledger date: the single OK box is answered, no row is written and
            ' no result is set.
            Ctl(Of UltraDateTimeEditor)(frm, "udtImportDate").DateTime = #3/4/2024#
            Click(frm, "btnUpdate", "OK")
            Assert.Equal(0L, Scalar("Select Count(*) From crDailyExpenditure"))
            Assert.Null(vs(1, 3))

            Ctl(Of UltraDateTimeEditor)(frm, "udtImportDate").DateTime = #3/5/2024#
            ' The answer Yes confirms the update on the ledger date.
            Click(frm, "btnUpdate", "Yes")
            ' Each line's result is written to its row: C1 is written, C9 is in no order of the
            ' business, NOPE is not a card, and C2's blank amount is refused.
            Assert.Equal({"成功", "业务名称为：CMS预付费卡 的订单中无此卡号", "预付卡资料库中无此卡号", "余额为空，输入0或者其他金额"},
                         Enumerable.Range(1, 4).Select(Function(r) CStr(vs(r, 3))).ToArray())
            Assert.Equal(1L, Scalar("Select Count(*) From crDailyExpenditure"))
            ' Day 5 of the import date selects the column EndAmount5.
            Assert.Equal(12.5, CDbl(Scalar("Select EndAmount5 From crDailyExpenditure Where CardNo = 1 And BusiNo = 1 And [Year] = 2024 And [Month] = 3")))
            Assert.Contains("导入余额数据共1条。", CStr(Scalar("Select Description From pbUserDiary Where ModuleName = 'M_PrepayCardImportData'")))
            ' A copy of the data, with the results appended, is kept in the history folder under a
            ' name ending in EndAmount.txt; If covers a folder that did not exist before.
            Dim saved As String = Directory.GetFiles(mHistory, "*EndAmount.txt").Except(If(mHistoryBefore, {})).Single()
            Assert.StartsWith("C1" & vbTab & "12.5" & vbTab & "成功", File.ReadAllLines(saved)(0))
        End Using
    End Sub

    <Fact>
    Public Sub Form200ImportsSuppliesForBusiness200Only()
        ' Business 3 with the supply type; the 200 form writes supplies instead of balances.
        Using frm As Form = Open(New frmImportPrepayCardEndAmount200, 3, "充值金额")
            Dim vs As C1.Win.C1FlexGrid.C1FlexGrid = LoadData(frm, "D1" & vbTab & "20", "C1" & vbTab & "5")
            Click(frm, "btnUpdate", "Yes")
            Assert.Equal("成功", CStr(vs(1, 3)))
            ' C1 belongs only to an order of business 1, so this form refuses it.
            Assert.Equal("业务名称为：200预付费卡 的订单中无此卡号", CStr(vs(2, 3)))
            ' The supply goes to the column for day 5, Supply5.
            Assert.Equal(20.0, CDbl(Scalar("Select Supply5 From crDailyExpenditure Where CardNo = 4 And BusiNo = 3")))
            Assert.Equal(1L, Scalar("Select Count(*) From crDailyExpenditure"))
            Assert.Equal(1L, Scalar("Select Count(*) From pbUserDiary Where ModuleName = 'M_PrepayCardImportData200'"))
        End Using
    End Sub

    <Fact>
    Public Sub CarryForwardSetsTheDayToYesterdayPlusSupplyOnlyOnBlankBalancesUnlessToldOtherwise()
        ' Card 1: 50 yesterday, 20 supplied, blank today. Card 2: 10 and -100. Card 3: 30 and 7.
        ' Card 4 belongs to business 3.
        Exec("Insert Into crDailyExpenditure([Year], [Month], CardNo, BusiNo, EndAmount4, Supply5, EndAmount5) Values" &
             "(2024,3,1,1,50,20,Null),(2024,3,2,1,10,Null,-100),(2024,3,3,1,30,Null,7),(2024,3,4,3,40,Null,Null)")
        Using frm As Form = Open(New frmImportPrepayCardEndAmount, 1, "余额")
            Ctl(Of CheckBox)(frm, "chkIsSameAsLastDay").Checked = True
            Click(frm, "btnUpdate", "Yes")
            ' Card 1 gets 50 + 20 = 70, and card 2's -100 becomes 10 + 0 = 10; card 3 keeps its 7,
            ' and card 4 of the other business stays null (the empty last item).
            Assert.Equal("70,10,7,", String.Join(",", Column("Select EndAmount5 From crDailyExpenditure Order By CardNo")))

            Ctl(Of CheckBox)(frm, "chkIsBlankSamesAsLastDay").Checked = False
            Click(frm, "btnUpdate", "Yes")
            ' With the blanks-only box cleared, card 3's 7 is also replaced by yesterday's 30.
            Assert.Equal(30.0, CDbl(Scalar("Select EndAmount5 From crDailyExpenditure Where CardNo = 3")))
        End Using
        ' Carrying balances forward writes no diary entry.
        Assert.Equal(0L, Scalar("Select Count(*) From pbUserDiary"))
    End Sub

End Class
