Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports C1.Win.C1FlexGrid

''' <summary>
''' A grid printed as a report: on each page the title, the header, the grid's fixed rows and as
''' many of its shown rows as fit, and the footer, their symbols translated by the format. Columns
''' wider than the paper are narrowed to fit, with the type.
''' </summary>
Friend Class GridPrintDocument
    Inherits PrintDocument

    ''' <summary>
    ''' mCols and mRows hold the grid indices of the printed columns and data rows. mNextRow is the
    ''' position in mRows of the next row to print. mPages is the page count, worked out on the
    ''' first page.
    ''' </summary>
    Private mFormat As clsReportFormat
    Private mGrid As C1FlexGrid
    Private mCols As New List(Of Integer)
    Private mRows As New List(Of Integer)
    Private mNextRow As Integer
    Private mPage As Integer
    Private mPages As Integer
    Private mBodyFont As Font, mHeadFont As Font, mTitleFont As Font, mTextFont As Font
    ''' <summary>
    ''' Widths in hundredths of an inch, at the same index as mCols.
    ''' </summary>
    Private mWidths As New List(Of Single)

    Public Sub New(ByVal Format As clsReportFormat, ByVal vs As C1FlexGrid)
        mFormat = Format
        mGrid = vs
        Dim ps As clsPageSetup = Format.Report.PageSetup
        ' The document name uses page 1 of 1, since the real page count isn't known until
        ' printing.
        DocumentName = Format.Translate(ps.Title, 1, 1)
        DefaultPageSettings.Landscape = ps.Landscape
        ' The Margins constructor takes left, right, top, bottom, which is a different order from
        ' the form's fields.
        DefaultPageSettings.Margins = New Margins(ps.Margins.Left, ps.Margins.Right, ps.Margins.Top, ps.Margins.Bottom)
    End Sub

    Protected Overrides Sub OnBeginPrint(ByVal e As PrintEventArgs)
        MyBase.OnBeginPrint(e)
        Dim c As Integer, r As Integer
        mCols.Clear()
        mRows.Clear()
        ' Skips hidden and zero-width columns, and takes only the visible rows below the fixed
        ' rows. The fixed rows are drawn as the header on every page.
        For c = 0 To mGrid.Cols.Count - 1
            If mGrid.Cols(c).Visible And mGrid.Cols(c).Width > 0 Then mCols.Add(c)
        Next
        For r = mGrid.Rows.Fixed To mGrid.Rows.Count - 1
            If mGrid.Rows(r).Visible Then mRows.Add(r)
        Next
        ' Resets the position and page counts so the same document can be printed or rendered
        ' again.
        mNextRow = 0
        mPage = 0
        mPages = 0
    End Sub

    Protected Overrides Sub OnEndPrint(ByVal e As PrintEventArgs)
        MyBase.OnEndPrint(e)
        For Each f As Font In New Font() {mBodyFont, mHeadFont, mTitleFont, mTextFont}
            If Not f Is Nothing Then f.Dispose()
        Next
        ' Clearing mBodyFont makes the next print call Measure again, because OnPrintPage checks
        ' only that font.
        mBodyFont = Nothing
    End Sub

    ''' <summary>Fonts and column widths (hundredths of an inch) that fit the printable width.</summary>
    Private Sub Measure(ByVal bounds As Rectangle)
        Dim total As Single = 0
        mWidths.Clear()
        For Each c As Integer In mCols
            ' Grid widths are screen pixels at 96 per inch, and ×100/96 turns them into
            ' hundredths. For example, 96 pixels become 100, which is one inch.
            mWidths.Add(mGrid.Cols(c).Width * 100.0F / 96.0F)
            total += mWidths(mWidths.Count - 1)
        Next
        Dim scale As Single = 1
        ' Narrows every column by the same factor when the total is wider than the page. For
        ' example, a total of 1000 on a 750-wide page gives 0.75, and a 10 pt body font becomes
        ' 7.5 pt, never below 4 pt. The title and header/footer fonts keep fixed sizes.
        If total > bounds.Width Then scale = bounds.Width / total
        Dim i As Integer
        For i = 0 To mWidths.Count - 1
            mWidths(i) *= scale
        Next
        Dim size As Single = Math.Max(4.0F, mGrid.Font.SizeInPoints * scale)
        mBodyFont = New Font(mGrid.Font.FontFamily, size)
        mHeadFont = New Font(mGrid.Font.FontFamily, size, FontStyle.Bold)
        mTitleFont = New Font(mGrid.Font.FontFamily, 16, FontStyle.Bold)
        mTextFont = New Font(mGrid.Font.FontFamily, 9)
    End Sub

    Private Function HeadRowHeight(ByVal r As Integer) As Single
        Dim lines As Integer = 1
        For Each c As Integer In mCols
            ' A heading splits into lines at CR. The tallest heading of the row sets its height:
            ' line count × font height at 100 dpi, plus 8. For example, two lines of a 12.5-high
            ' font give 33.
            lines = Math.Max(lines, clsReportFormat.CellText(mGrid, r, c).Split(ControlChars.Cr).Length)
        Next
        Return lines * mHeadFont.GetHeight(100) + 8
    End Function

    Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
        MyBase.OnPrintPage(e)
        Dim b As Rectangle = e.MarginBounds
        If mBodyFont Is Nothing Then Measure(b)
        Dim ps As clsPageSetup = mFormat.Report.PageSetup
        Dim rowH As Single = mBodyFont.GetHeight(100) + 8
        Dim titleH As Single = mTitleFont.GetHeight(100) * 1.5F
        Dim textH As Single = mTextFont.GetHeight(100) * 1.5F
        Dim headH As Single = 0, r As Integer
        For r = 0 To mGrid.Rows.Fixed - 1
            headH += HeadRowHeight(r)
        Next
        ' Rows per page is what is left after the title, the header and footer, and the heading
        ' rows, divided by the row height, and at least 1. For example, (1000 − 40 − 40 − 30) / 25
        ' = 35.6 gives 35.
        Dim perPage As Integer = Math.Max(1, CInt(Math.Floor((b.Height - titleH - 2 * textH - headH) / rowH)))
        ' Counted once, on the first page, because mPages is reset to 0 only in OnBeginPrint. With
        ' no data rows the count is still 1, so the title and footer can say page 1 of 1.
        If mPages = 0 Then mPages = Math.Max(1, CInt(Math.Ceiling(mRows.Count / perPage)))
        mPage += 1

        Dim g As Graphics = e.Graphics
        Dim y As Single = b.Top
        Dim center As New StringFormat
        center.Alignment = StringAlignment.Center
        DrawText(g, mFormat.Translate(ps.Title, mPage, mPages), mTitleFont, New RectangleF(b.Left, y, b.Width, titleH), center)
        y += titleH
        DrawText(g, mFormat.Translate(ps.Header, mPage, mPages), mTextFont, New RectangleF(b.Left, y, b.Width, textH), New StringFormat)
        y += textH
        ' The fixed rows are drawn again at the top of every page.
        For r = 0 To mGrid.Rows.Fixed - 1
            Dim h As Single = HeadRowHeight(r)
            DrawRow(g, r, b.Left, y, h, True)
            y += h
        Next
        Dim n As Integer = 0
        Do While mNextRow < mRows.Count And n < perPage
            DrawRow(g, mRows(mNextRow), b.Left, y, rowH, False)
            y += rowH
            mNextRow += 1
            n += 1
        Loop
        ' The footer is placed against the bottom of the margin bounds, not directly below the
        ' last row.
        DrawText(g, mFormat.Translate(ps.Footer, mPage, mPages), mTextFont, New RectangleF(b.Left, b.Bottom - textH, b.Width, textH), center)
        e.HasMorePages = mNextRow < mRows.Count
    End Sub

    ''' <summary>
    ''' The pages drawn into images on A4 paper, 100 dots an inch (a dot a hundredth of an inch),
    ''' for a machine without an installed printer, where the printing classes refuse to run.
    ''' </summary>
    Friend Function RenderPages() As List(Of Bitmap)
        Dim ps As clsPageSetup = mFormat.Report.PageSetup
        ' A4 paper is 8.27 × 11.69 inches, which is 827 × 1169 dots here. Landscape swaps them.
        Dim w As Integer = 827, h As Integer = 1169
        If ps.Landscape Then
            w = 1169
            h = 827
        End If
        Dim m As Margins = ps.Margins
        Dim bounds As New Rectangle(m.Left, m.Top, w - m.Left - m.Right, h - m.Top - m.Bottom)
        Dim pages As New List(Of Bitmap)
        ' Drawn as a preview draws them (DrawText).
        PrintController = New PreviewPrintController
        ' Calls the print steps directly instead of Print, so no printer is needed.
        OnBeginPrint(New PrintEventArgs)
        Try
            Do
                ' Each bitmap is added before it is drawn, so the list always has at least one
                ' page. The caller owns the bitmaps and must dispose them.
                Dim bmp As New Bitmap(w, h)
                bmp.SetResolution(100, 100)
                pages.Add(bmp)
                Using g As Graphics = Graphics.FromImage(bmp)
                    ' With pixel units at 100 dots an inch, one pixel is one hundredth of an inch,
                    ' the unit that OnPrintPage works in.
                    g.PageUnit = GraphicsUnit.Pixel
                    g.Clear(Color.White)
                    Dim e As New PrintPageEventArgs(g, bounds, New Rectangle(0, 0, w, h), DefaultPageSettings)
                    OnPrintPage(e)
                    If Not e.HasMorePages Then Exit Do
                End Using
            Loop
        Finally
            ' Runs even when drawing fails, so the fonts are disposed and the next print measures
            ' again.
            OnEndPrint(New PrintEventArgs)
        End Try
        Return pages
    End Function

    Private Sub DrawRow(ByVal g As Graphics, ByVal r As Integer, ByVal x As Single, ByVal y As Single, ByVal h As Single, ByVal head As Boolean)
        Dim i As Integer
        For i = 0 To mCols.Count - 1
            Dim c As Integer = mCols(i)
            Dim cell As New RectangleF(x, y, mWidths(i), h)
            ' Heading cells are filled grey and centred. Data cells follow their column's
            ' alignment.
            If head Then g.FillRectangle(Brushes.Gainsboro, cell)
            g.DrawRectangle(Pens.Black, cell.X, cell.Y, cell.Width, cell.Height)
            Dim sf As New StringFormat
            sf.LineAlignment = StringAlignment.Center
            sf.Trimming = StringTrimming.EllipsisCharacter
            If head Then
                sf.Alignment = StringAlignment.Center
            Else
                ' Left, centre, right by the column's alignment; General puts numbers right.
                Select Case CInt(mGrid.Cols(c).TextAlign) \ 3
                    Case 1 : sf.Alignment = StringAlignment.Center
                    Case 2 : sf.Alignment = StringAlignment.Far
                    Case 3 : If IsNumeric(mGrid.GetData(r, c)) And Not TypeOf mGrid.GetData(r, c) Is String Then sf.Alignment = StringAlignment.Far
                End Select
            End If
            ' Keeps the text 2 hundredths in from the side borders and 1 from the top and bottom.
            cell.Inflate(-2, -1)
            DrawText(g, clsReportFormat.CellText(mGrid, r, c), If(head, mHeadFont, mBodyFont), cell, sf)
            x += mWidths(i)
        Next
    End Sub

    ''' <summary>
    ''' Draws text into a rectangle of the page, in hundredths of an inch. A printer's graphics under Mono place text in
    ''' points whatever the page unit, while lines keep hundredths of an inch, clip the text to the rectangle where it
    ''' doesn't land, and draw a font's screen pixels (96 an inch) as points. So outside a preview the text is drawn in
    ''' points, where placing and clipping agree, with the font made smaller by 72/96, so that it prints at its size.
    ''' </summary>
    Private Sub DrawText(ByVal g As Graphics, ByVal s As String, ByVal f As Font, ByVal rect As RectangleF, ByVal sf As StringFormat)
        If PrintController.IsPreview Then
            g.DrawString(s, f, Brushes.Black, rect, sf)
            Exit Sub
        End If
        Dim unit As GraphicsUnit = g.PageUnit
        ' 0.72 turns hundredths into points, since 72 points make 100 hundredths. For example, x =
        ' 100 becomes 72 points. 0.75 is 72/96, so a 12 pt font is drawn as 9. The page unit is
        ' restored afterwards for the lines drawn next.
        g.PageUnit = GraphicsUnit.Point
        Using pf As New Font(f.FontFamily, f.SizeInPoints * 0.75F, f.Style)
            g.DrawString(s, pf, Brushes.Black, New RectangleF(rect.X * 0.72F, rect.Y * 0.72F, rect.Width * 0.72F, rect.Height * 0.72F), sf)
        End Using
        g.PageUnit = unit
    End Sub
End Class

''' <summary>
''' Print preview for a machine without an installed printer, where the preview dialog of
''' System.Windows.Forms refuses to draw: the pages as images, one at a time.
''' </summary>
Friend Class frmPrintPreview
    Inherits Form

    Private mPages As List(Of Bitmap)
    Private mPage As Integer
    Private picPage As New PictureBox
    Private lblPage As New ToolStripLabel

    Public Sub New(ByVal doc As GridPrintDocument)
        ' All pages are rendered up front, so paging is only a matter of swapping images.
        mPages = doc.RenderPages()
        Text = "打印预览 - " & doc.DocumentName
        StartPosition = FormStartPosition.CenterScreen
        ' This size applies only when the user restores the window from maximized.
        Size = New Size(Screen.PrimaryScreen.WorkingArea.Width * 3 \ 4, Screen.PrimaryScreen.WorkingArea.Height * 9 \ 10)
        WindowState = FormWindowState.Maximized
        picPage.Dock = DockStyle.Fill
        picPage.SizeMode = PictureBoxSizeMode.Zoom
        picPage.BackColor = SystemColors.AppWorkspace
        Controls.Add(picPage)
        Dim bar As New ToolStrip
        ' Steps past the first or last page are ignored by ShowPage.
        bar.Items.Add("上一页", Nothing, Sub() ShowPage(mPage - 1))
        bar.Items.Add("下一页", Nothing, Sub() ShowPage(mPage + 1))
        bar.Items.Add(lblPage)
        bar.Items.Add("关闭", Nothing, Sub() Close())
        Controls.Add(bar)
        ShowPage(0)
    End Sub

    Private Sub ShowPage(ByVal index As Integer)
        ' Ignores out-of-range indices, so the previous and next buttons need no checks of their
        ' own.
        If index < 0 Or index >= mPages.Count Then Exit Sub
        mPage = index
        picPage.Image = mPages(index)
        lblPage.Text = "第" & (index + 1) & "页 共" & mPages.Count & "页"
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            ' Takes the image out of the picture box before the bitmaps are disposed, so the box
            ' never holds a disposed image.
            picPage.Image = Nothing
            For Each bmp As Bitmap In mPages
                bmp.Dispose()
            Next
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class

''' <summary>Page setup of a report: title, header and footer with insertable symbols, orientation and margins.</summary>
Friend Class frmPageSetup
    Inherits Form

    Private mPageSetup As clsPageSetup
    Private txtTitle As New TextBox, txtHeader As New TextBox, txtFooter As New TextBox
    ''' <summary>
    ''' The text box that last had focus, where 插入 puts a symbol. It starts as the title box.
    ''' </summary>
    Private mLastText As TextBox
    Private cmbSymbol As New ComboBox
    Private chkLandscape As New CheckBox
    Private numMargins(3) As NumericUpDown

    Public Sub New(ByVal PageSetup As clsPageSetup)
        mPageSetup = PageSetup
        Text = "页面设置"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(420, 250)
        mLastText = txtTitle
        Dim y As Integer = 10
        ' Each triple holds a caption, a box and its starting text.
        For Each t As Object() In New Object() {New Object() {"标题", txtTitle, PageSetup.Title}, _
                                                 New Object() {"页眉", txtHeader, PageSetup.Header}, _
                                                 New Object() {"页脚", txtFooter, PageSetup.Footer}}
            AddLabel(CStr(t(0)), 10, y + 3)
            Dim txt As TextBox = CType(t(1), TextBox)
            txt.SetBounds(60, y, 350, 22)
            txt.Text = CStr(t(2))
            AddHandler txt.Enter, AddressOf txt_Enter
            Controls.Add(txt)
            y += 30
        Next
        AddLabel("符号", 10, y + 3)
        cmbSymbol.DropDownStyle = ComboBoxStyle.DropDownList
        cmbSymbol.SetBounds(60, y, 250, 22)
        ' Each symbol entry holds the symbol at (0) and its description at (1). The combo shows
        ' both, but only the symbol is inserted.
        For Each s As String() In PageSetup.InsertSymbols
            cmbSymbol.Items.Add(s(0) & "  " & s(1))
        Next
        If cmbSymbol.Items.Count > 0 Then cmbSymbol.SelectedIndex = 0
        Controls.Add(cmbSymbol)
        AddButton("插入", 320, y - 1, AddressOf btnInsert_Click)
        y += 36
        chkLandscape.Text = "横向打印"
        chkLandscape.Checked = PageSetup.Landscape
        chkLandscape.SetBounds(10, y, 120, 22)
        Controls.Add(chkLandscape)
        y += 30
        ' Margins are shown in millimetres and kept in hundredths of an inch.
        Dim names As String() = {"左边距", "上边距", "右边距", "下边距"}
        Dim values As Integer() = {PageSetup.Margins.Left, PageSetup.Margins.Top, PageSetup.Margins.Right, PageSetup.Margins.Bottom}
        Dim i As Integer
        For i = 0 To 3
            AddLabel(names(i) & "(毫米)", 10 + (i Mod 2) * 200, y + 3 + (i \ 2) * 28)
            numMargins(i) = New NumericUpDown
            numMargins(i).Maximum = 100
            numMargins(i).SetBounds(110 + (i Mod 2) * 200, y + (i \ 2) * 28, 60, 22)
            ' Hundredths × 0.254 gives millimetres. For example, 100 becomes 25.4 and rounds to
            ' 25. The value is capped at 100 because a NumericUpDown throws when Value is set
            ' above Maximum.
            numMargins(i).Value = CDec(Math.Min(100, Math.Round(values(i) * 0.254)))
            Controls.Add(numMargins(i))
        Next
        Dim btnOK As Button = AddButton("确定", 250, 218, AddressOf btnOK_Click)
        ' Cancel has no handler; its DialogResult closes the form without writing anything back.
        Dim btnCancel As Button = AddButton("取消", 335, 218, Nothing)
        btnCancel.DialogResult = DialogResult.Cancel
        AcceptButton = btnOK
        CancelButton = btnCancel
    End Sub

    Private Sub AddLabel(ByVal text As String, ByVal x As Integer, ByVal y As Integer)
        Dim lbl As New Label
        lbl.Text = text
        lbl.AutoSize = True
        lbl.Location = New Point(x, y)
        Controls.Add(lbl)
    End Sub

    Private Function AddButton(ByVal text As String, ByVal x As Integer, ByVal y As Integer, ByVal handler As EventHandler) As Button
        Dim btn As New Button
        btn.Text = text
        btn.SetBounds(x, y, 75, 24)
        If Not handler Is Nothing Then AddHandler btn.Click, handler
        Controls.Add(btn)
        Return btn
    End Function

    Private Sub txt_Enter(ByVal sender As Object, ByVal e As EventArgs)
        mLastText = CType(sender, TextBox)
    End Sub

    Private Sub btnInsert_Click(ByVal sender As Object, ByVal e As EventArgs)
        If cmbSymbol.SelectedIndex < 0 Then Exit Sub
        ' SelectedText replaces the selection, or inserts at the caret when nothing is selected.
        ' Focus then returns to the box so typing can go on.
        mLastText.SelectedText = mPageSetup.InsertSymbols(cmbSymbol.SelectedIndex)(0)
        mLastText.Focus()
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs)
        mPageSetup.Title = txtTitle.Text
        mPageSetup.Header = txtHeader.Text
        mPageSetup.Footer = txtFooter.Text
        mPageSetup.Landscape = chkLandscape.Checked
        Dim m(3) As Integer, i As Integer
        For i = 0 To 3
            ' Millimetres ÷ 0.254 gives hundredths. For example, 25 mm becomes 98.4 and rounds to
            ' 98.
            m(i) = CInt(Math.Round(numMargins(i).Value / 0.254D))
        Next
        ' The array is ordered left, top, right, bottom, while Margins takes left, right, top,
        ' bottom, which is why the indices are 0, 2, 1, 3.
        mPageSetup.Margins = New Margins(m(0), m(2), m(1), m(3))
        ' Setting DialogResult closes the modal form and reports OK to the caller.
        DialogResult = DialogResult.OK
    End Sub
End Class
