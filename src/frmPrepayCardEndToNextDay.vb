Imports ComFun
Imports ComFun.ModuleCommonFunction

''' <summary>
''' 结转台帐日期: shows the current ledger date (system parameter CR_Period), recalculates that day's consumption from
''' the ledger's balances and carries the date forward to the next day.
''' </summary>
Public Class frmPrepayCardEndToNextDay
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblPeriod As System.Windows.Forms.Label
    Friend WithEvents btnEndToNextDay As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button

    ''' <summary>
    ''' Builds the dialog's controls in code. Setting CancelButton to btnClose lets Escape close the
    ''' dialog the same way as clicking the button.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblPeriod = New System.Windows.Forms.Label
        Me.btnEndToNextDay = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.Label1.Location = New System.Drawing.Point(16, 20)
        Me.Label1.Size = New System.Drawing.Size(88, 21)
        Me.Label1.Text = "当前台帐日期："
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblPeriod.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPeriod.Location = New System.Drawing.Point(104, 20)
        Me.lblPeriod.Size = New System.Drawing.Size(136, 21)
        Me.lblPeriod.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEndToNextDay.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnEndToNextDay.Location = New System.Drawing.Point(16, 56)
        Me.btnEndToNextDay.Size = New System.Drawing.Size(136, 24)
        Me.btnEndToNextDay.Text = "结转到下一天(&E)"
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnClose.Location = New System.Drawing.Point(160, 56)
        Me.btnClose.Size = New System.Drawing.Size(80, 24)
        Me.btnClose.Text = "关闭(&C)"
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(256, 96)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.lblPeriod, Me.btnEndToNextDay, Me.btnClose})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "结转台帐日期"
    End Sub

    Private Sub frmPrepayCardEndToNextDay_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only the date part of the stored ledger date is shown, formatted as yyyy-MM-dd.
        lblPeriod.Text = Format(CDate(ReadSystemParam(Enum_SystemParam.CR_Period)), "yyyy-MM-dd")
    End Sub

    Private Sub btnEndToNextDay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEndToNextDay.Click
        ' Taking .Date drops any time of day. AddDays(1) rolls over to the next month or year when
        ' the ledger date is the last day of one.
        Dim dtClose As Date = CDate(ReadSystemParam(Enum_SystemParam.CR_Period)).Date
        Dim dtPeriod As Date = dtClose.AddDays(1)

        If Not Confirm("是否将台帐日期结转到" & Format(dtPeriod, "yyyy-MM-dd") & "？") Then Exit Sub

        ' The day's consumption = the balance of the day before (BeginAmount on the 1st) + the day's top-up - the day's
        ' balance, where both balances are known.
        Dim sDay As String = CStr(dtClose.Day)
        ' For day 5 this gives EndAmount4, so the update sets Consume5 = EndAmount4 +
        ' IsNull(Supply5, 0) - EndAmount5. On day 1 the month's BeginAmount stands in for the
        ' previous day's balance.
        Dim sBefore As String = If(dtClose.Day = 1, "BeginAmount", "EndAmount" & (dtClose.Day - 1))
        ' Column names come from the day number, so they are concatenated into the SQL, while the
        ' values are passed as parameters. Rows where either balance is null or equals the
        ' NullAmount marker are skipped and keep their old Consume value. Only rows for the ledger
        ' date's year and month are touched.
        Dim cmdConsume As New System.Data.SqlClient.SqlCommand("Update crDailyExpenditure Set Consume" & sDay & " = " & sBefore & _
            " + IsNull(Supply" & sDay & ", 0) - EndAmount" & sDay & " Where [Year] = @Year And [Month] = @Month And " & _
            sBefore & " Is Not Null And " & sBefore & " <> @NullAmount And EndAmount" & sDay & " Is Not Null And EndAmount" & sDay & " <> @NullAmount")
        cmdConsume.Parameters.AddWithValue("@Year", dtClose.Year)
        cmdConsume.Parameters.AddWithValue("@Month", dtClose.Month)
        ' A balance equal to clsPrepayCardSupply.NullAmount counts as having no balance recorded.
        cmdConsume.Parameters.AddWithValue("@NullAmount", clsPrepayCardSupply.NullAmount)

        Dim cmd As New System.Data.SqlClient.SqlCommand("Update pbSystemParam Set ParamValue = @ParamValue Where ParamName = @ParamName")
        cmd.Parameters.AddWithValue("@ParamValue", dtPeriod)
        ' The parameter row is matched by the enum member's name, the same key that
        ' ReadSystemParam is given.
        cmd.Parameters.AddWithValue("@ParamName", Enum_SystemParam.CR_Period.ToString())
        ' AndAlso runs the date update only after the recalculation succeeds. If the recalculation
        ' fails, the ledger date stays where it was. The label and the diary change only when both
        ' commands succeed.
        If ExecuteCommand(cmdConsume, True) AndAlso ExecuteCommand(cmd, True) Then
            lblPeriod.Text = Format(dtPeriod, "yyyy-MM-dd")
            ' The diary entry records both the day that was recalculated and the new ledger date
            ' now shown in the label.
            Call User.UserDiary.UserDiary.WriteDiary(User.UserDiary.UserDiary.Enum_SystemList.PrepayCard, _
                "M_PrepayCardSupply", "结转台帐日期", "成功 重新计算" & Format(dtClose, "yyyy-MM-dd") & "的消费金额 台帐日期：" & lblPeriod.Text)
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
