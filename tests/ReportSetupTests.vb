Imports C1.Win.C1FlexGrid
Imports Infragistics.Win.UltraWinToolbars
Imports ReportSetup

''' <summary>The list format of ReportSetup: the panes' filter and sort SQL, the grid layout, saved formats, printing.</summary>
Public Class ReportSetupTests

    ''' <summary>
    ''' Four columns at entries 1 to 4: a text code, a right-aligned double, a date, and TelCodes
    ''' applied for Export, which SetupFlex_LaysOutTheColumnsAndKeepsCellsWithTheirColumn expects to
    ''' be hidden in the grid.
    ''' </summary>
    Private Shared Function NewColumns() As clsColumns
        Dim cols As New clsColumns
        cols.Add(1, "BusiID", "业务代码", 80)
        cols.Add(2, "EndAmount", "余额", 90, TextAlignEnum.RightCenter, Enum_ColDataType.DoubleType)
        cols.Add(3, "SupplyDate", "充值日期", 100, , Enum_ColDataType.DateType)
        cols.Add(4, "TelCodes", "主叫电话", 100, , , Enum_ColApplyFor.Export)
        Return cols
    End Function

    ''' <summary>A list form's toolbar with the popup tools a format docks its panes into.</summary>
    Private Shared Function NewListForm(ByRef tm As UltraToolbarsManager) As Form
        ' The manager comes back through the ByRef argument so that Pane can later reach the
        ' controls that DockToForm puts into the Find, Filter, Sort and FormatList popup tools.
        Dim frm As New Form
        tm = New UltraToolbarsManager
        tm.DockWithinContainer = frm
        Dim area As New UltraToolbarsDockArea
        area.ToolbarsManager = tm
        area.DockedPosition = DockedPosition.Top
        frm.Controls.Add(area)
        tm.Tools.AddRange(New ToolBase() {New PopupControlContainerTool("Find"), New PopupControlContainerTool("Filter"), _
                                          New PopupControlContainerTool("Sort"), New PopupControlContainerTool("FormatList")})
        Return frm
    End Function

    Private Shared Function Pane(ByVal tm As UltraToolbarsManager, ByVal key As String) As Control
        Return CType(tm.Tools(key), PopupControlContainerTool).Control
    End Function

    ''' <summary>
    ''' First throws when no button has exactly this caption, so a renamed button fails the test
    ''' loudly instead of being skipped.
    ''' </summary>
    Private Shared Sub Click(ByVal pane As Control, ByVal text As String)
        pane.Controls.OfType(Of Button)().First(Function(b) b.Text = text).PerformClick()
    End Sub

    ''' <summary>
    ''' FindStringExact gives -1 when no item matches, and -1 clears the selection, so a misspelt
    ''' caption leaves the combo blank.
    ''' </summary>
    Private Shared Sub Choose(ByVal cmb As ComboBox, ByVal text As String)
        cmb.SelectedIndex = cmb.FindStringExact(text)
    End Sub

    ''' <summary>
    ''' Each call points the shared connection at a new, uniquely named file in the temp folder, so
    ''' saved formats and queries from other tests are not seen, and it sets the login user number
    ''' to 1.
    ''' </summary>
    Private Shared Sub UseNewDatabase()
        ComFun.ModuleCommonFunction.ConnectionString = "Data Source=" & IO.Path.Combine(IO.Path.GetTempPath(), "rs" & Guid.NewGuid().ToString("N") & ".db")
        ComFun.ModuleCommonFunction.CurDataParam.LoginUserNo = 1
    End Sub

    <Fact>
    Public Sub FilterAndSortPanes_GiveTheSqlTheFormsAppend()
        Dim tm As UltraToolbarsManager = Nothing
        Using frm As Form = NewListForm(tm)
            Dim fmt As New clsReportFormat
            Dim applied As Integer
            ' The filter event adds 1 and the sort event adds 10, so the 11 checked after both 应用
            ' clicks means each event was raised exactly once.
            AddHandler fmt.ApplyFilter, Sub() applied += 1
            AddHandler fmt.ApplySort, Sub() applied += 10
            fmt.InitialColumns(NewColumns(), False, False)
            fmt.DockToForm(frm)

            Dim filter As Control = Pane(tm, "Filter")
            ' From the way they are used, the combos are the conjunction, the column and the
            ' operator; the first condition leaves the conjunction unset, and none shows in its
            ' SQL.
            Dim cmb As ComboBox() = filter.Controls.OfType(Of ComboBox)().ToArray()
            Dim txt As TextBox = filter.Controls.OfType(Of TextBox)().First()
            ' The quote in 0'1 is doubled and 包含 wraps the value in %, giving Like '%0''1%'.
            Choose(cmb(1), "业务代码") : Choose(cmb(2), "包含") : txt.Text = "0'1"
            Click(filter, "添加")
            Choose(cmb(0), "或者") : Choose(cmb(1), "余额") : Choose(cmb(2), "大于等于") : txt.Text = "100.5"
            Click(filter, "添加")
            ' The typed 2024-3-1 comes back in the SQL as '2024-03-01 00:00:00'.
            Choose(cmb(0), "并且") : Choose(cmb(1), "充值日期") : Choose(cmb(2), "小于") : txt.Text = "2024-3-1"
            Click(filter, "添加")
            Click(filter, "应用")
            ' Each condition is bracketed alone and joined in the order it was added, with no
            ' extra grouping.
            Assert.Equal("(BusiID Like '%0''1%') Or (EndAmount >= 100.5) And (SupplyDate < '2024-03-01 00:00:00')", fmt.FilterString())

            Dim sort As Control = Pane(tm, "Sort")
            cmb = sort.Controls.OfType(Of ComboBox)().ToArray()
            Choose(cmb(0), "充值日期") : Choose(cmb(1), "降序") : Click(sort, "添加")
            Choose(cmb(0), "业务代码") : Choose(cmb(1), "升序") : Click(sort, "添加")
            Assert.Equal("SupplyDate Desc, BusiID", fmt.SortString())
            ' A column sorts once: adding it again moves it last with the new direction.
            Choose(cmb(0), "充值日期") : Choose(cmb(1), "升序") : Click(sort, "添加")
            Click(sort, "应用")
            Assert.Equal("BusiID, SupplyDate", fmt.SortString())
            Assert.Equal(11, applied)
            ' Appended as the forms do, they run on the database, And binding before Or.
            UseNewDatabase()
            ' Trace: '01' (200, Feb 1) passes Or (200 >= 100.5 And Feb < Mar); '0''1' passes on
            ' its Like; '02' (300, Apr 2) fails its date. If Or bound first, '0''1' would fail on
            ' its May date. The quote character sorts before '1', so "0'1" comes first.
            Dim ds As DataSet = ComFun.ModuleCommonFunction.GetDataSet("Select * From (Select '01' As BusiID, 200.0 As EndAmount, '2024-02-01 00:00:00' As SupplyDate" & _
                " Union All Select '0''1', 1.0, '2024-05-01 00:00:00' Union All Select '02', 300.0, '2024-04-02 00:00:00') As t Where 1 = 1" & _
                " And (" & fmt.FilterString() & ") Order By " & fmt.SortString())
            Assert.Equal({"0'1", "01"}, ds.Tables(0).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("BusiID"))))

            ' Conditions and keys on a column the list no longer shows are left out.
            Dim cols As clsColumns = NewColumns()
            cols.Add(1, "CardID", "卡号", 80)
            Dim gone As New clsColumns
            gone.Add(1, "EndAmount", "余额", 90, , Enum_ColDataType.DoubleType)
            gone.Add(2, "SupplyDate", "充值日期", 100, , Enum_ColDataType.DateType)
            ' Without BusiID, its condition and its sort key drop out, and so does the Or that
            ' would now open the filter.
            fmt.InitialColumns(gone, True, False)
            Assert.Equal("(EndAmount >= 100.5) And (SupplyDate < '2024-03-01 00:00:00')", fmt.FilterString())
            Assert.Equal("SupplyDate", fmt.SortString())
            ' The panes are undocked while the form still exists, before Using disposes it.
            fmt.UnDockToForm(frm)
        End Using
    End Sub

    <Fact>
    Public Sub SavedFormat_ReadsBackForItsUserAndName()
        UseNewDatabase()
        Dim fmt As New clsReportFormat
        fmt.Title = "M_PrepayCardSupply"
        fmt.InitialColumns(NewColumns())
        ' This moves the column at entry 3 (SupplyDate) to entry 1 and pushes BusiID and EndAmount
        ' down one, as the read-back order below shows.
        fmt.Report.DispColumns.SetColEntry(1, 3)
        fmt.Report.DispColumns.ItemByName("EndAmount").Width = 123
        fmt.Report.FlexFormat.FrozenCols = 2
        fmt.Report.PageSetup.Landscape = True
        Assert.True(fmt.AddFilter("And", "BusiID", "Like", "0'1"))
        ' True gives a descending key, read back as EndAmount Desc.
        fmt.AddSort("EndAmount", True)
        fmt.FormatName = "我的格式"
        Assert.True(fmt.Save())
        Dim no As Integer = fmt.FormatNo
        ' Saving again under the same name overwrites that format.
        fmt.Report.FlexFormat.FrozenCols = 1
        ' The second save keeps the format number of the first, and the read-back sees its
        ' FrozenCols of 1, not 2.
        Assert.True(fmt.Save())
        Assert.Equal(no, fmt.FormatNo)

        Dim back As New clsReportFormat
        Assert.True(back.FillValue(no))
        Assert.Equal("M_PrepayCardSupply", back.Title)
        Assert.Equal("我的格式", back.FormatName)
        Assert.Equal("(BusiID Like '%0''1%')", back.FilterString())
        Assert.Equal("EndAmount Desc", back.SortString())
        Assert.Equal(1, back.Report.FlexFormat.FrozenCols)
        Assert.True(back.Report.PageSetup.Landscape)
        ' A format that has just been loaded counts as unmodified.
        Assert.False(back.WholeModified)
        ' The list's definitions now hold one more column: the saved order and widths stay, the
        ' new column comes after the one it follows in the definitions.
        Dim cols As clsColumns = NewColumns()
        ' CardID sits at entry 2 of the definitions, right after BusiID, so it is placed right
        ' after BusiID within the saved order.
        cols.Add(2, "CardID", "卡号", 80)
        back.InitialColumns(cols, True, False)
        Assert.Equal({"SupplyDate", "BusiID", "CardID", "EndAmount", "TelCodes"}, _
                     Enumerable.Range(1, 5).Select(Function(i) back.Report.DispColumns.ItemByEntry(i).ColName))
        Assert.Equal(123, back.Report.DispColumns.ItemByName("EndAmount").Width)
        Assert.False(back.WholeModified)
        ' A format that is not there leaves this one as it is.
        Assert.False(back.FillValue(no + 1))
        Assert.Equal(no, back.FormatNo)
    End Sub

    <Fact>
    Public Sub SetupFlex_LaysOutTheColumnsAndKeepsCellsWithTheirColumn()
        Dim fmt As New clsReportFormat
        fmt.InitialColumns(NewColumns())
        fmt.Report.FlexFormat.FrozenCols = 1
        Using vs As New PSFlexGrid
            ' Clearing the columns first shows that SetupFlex builds every column itself,
            ' including the hidden one, for a count of 4.
            vs.Cols.Count = 0
            fmt.SetupFlex(vs)
            Assert.Equal(4, vs.Cols.Count)
            ' Row 0 holds the captions; a double is formatted as 0.00 and a date as yyyy-MM-dd.
            Assert.Equal("余额", vs.GetData(0, 1))
            Assert.Equal("0.00", vs.Cols("EndAmount").Format)
            Assert.Equal("yyyy-MM-dd", vs.Cols("SupplyDate").Format)
            Assert.Equal(90, vs.Cols("EndAmount").Width)
            Assert.False(vs.Cols("TelCodes").Visible)
            Assert.Equal(1, vs.Cols.Frozen)

            vs.Rows.Count = 2
            vs.Rows(1).UserData = 7
            vs.SetData(1, "BusiID", "01")
            vs.SetData(1, "EndAmount", 12.5)
            ' The user drags 余额 to the front (AfterDragColumn: from column 1 to position 0).
            fmt.Report.DispColumns.SetColEntry(0 + 1, 1 + 1)
            Assert.True(fmt.WholeModified)
            ' The second layout moves the cells with their columns, so 12.5 follows EndAmount to
            ' column 0 and the row's UserData stays.
            fmt.SetupFlex(vs)
            Assert.Equal("EndAmount", vs.Cols(0).Name)
            Assert.Equal(12.5, vs.GetData(1, 0))
            Assert.Equal("01", vs.GetData(1, 1))
            Assert.Equal(7, vs.Rows(1).UserData)
        End Using
    End Sub

    <Fact>
    Public Sub Preview_PrintsEveryRowOverPagesWithTheSymbolsTranslated()
        Dim fmt As New clsReportFormat
        fmt.InitialColumns(NewColumns())
        ' The handler records every symbol the print asks for, along with the answers given for #P
        ' and #N.
        fmt.Report.PageSetup.InitialInsertSymbols()
        Dim asked As New List(Of String), pageNos As New List(Of String), pageCounts As New List(Of String)
        AddHandler fmt.TranslateSymbol, Sub(s As Object, e As TranslateSymbolEventArgs)
                                            asked.Add(e.Symbol)
                                            If e.Symbol = "#P" Then pageNos.Add(e.Result)
                                            If e.Symbol = "#N" Then pageCounts.Add(e.Result)
                                        End Sub
        Using vs As New PSFlexGrid
            fmt.SetupFlex(vs)
            ' The grid has 301 rows: the fixed caption row plus 300 data rows, enough to need more
            ' than two pages.
            vs.Rows.Count = 301
            For r As Integer = 1 To 300
                vs.SetData(r, "BusiID", "B" & r)
            Next
            Dim pages As Integer
            Using doc As New GridPrintDocument(fmt, vs)
                pages = doc.RenderPages().Count
            End Using
            Assert.True(pages > 2)
            ' #P is answered once per page in order 1 to pages, and every #N answer equals the
            ' final page count.
            Assert.Equal(Enumerable.Range(1, pages).Select(Function(i) CStr(i)), pageNos)
            Assert.All(pageCounts, Sub(n) Assert.Equal(CStr(pages), n))
            Assert.Contains("#T", asked)
            Assert.Contains("#CN", asked)
            Assert.Contains("#R", asked)
        End Using
    End Sub
End Class
