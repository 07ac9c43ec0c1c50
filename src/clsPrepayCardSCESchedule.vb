' Builds a prepaid card listing of top-ups, spending and balances on the shared note-edit base.
' InitialColumns creates four fixed columns, and AddDayColumns appends three columns per day in a
' range. The constructor sets property defaults, then adds day columns from BeginDay to EndDay, so
' the grid covers the current month. Each typed property reads and writes the base store under its
' own name.
Imports System.Drawing.Color
Imports User
Imports User.PSNote
Imports ComFun
Imports ReportSetup

Public Class clsPrepayCardSCESchedule
	Inherits User.PSNote.clsPSNoteEdit
#Region " PSNote基本函数 "
	Public Overrides Function GetNewNote() As IPSNote
	End Function

	Public Overrides Function GetNewNoteEditDlg() As IPSNoteDlg
	End Function

	Public Overrides Function GetNewNoteType() As IPSSimpleNote
	End Function

	Public Overrides Function GetNewRecordListForm() As IPSRecordListForm
		Return New frmPrepayCardSCEScheduleForm()
	End Function

	Public Overrides Function GetSelectString() As String
	End Function

	Public Overrides Function GetTypeNoFieldName() As String
	End Function

	Public Overrides Sub InitialColumns()
		mColumns = New clsColumns

		Title = "M_PrepayCardSCESchedule"
		Me.ListFormCaption = "预付费卡充值、消费、余额一览表"

		With mColumns
			.Add(1, "CardID", "预付费卡号", 100)
			.Add(2, "SalesName", "业务员", 100)
			.Add(3, "BeginAmount", "月初余额", 80, , Enum_ColDataType.DoubleType, , "0.00")
			.Add(4, "BeginAvgAmount", "上月平均消费", 100, , Enum_ColDataType.DoubleType, , "0.00")
		End With
	End Sub

	''' <summary>
	''' For each day from BeginDay to EndDay inclusive, appends a top-up, a spending and a balance
	''' column named with the day number, such as Supply5, Consume5 and EndAmount5. mColumns must
	''' already exist. If BeginDay exceeds EndDay, nothing is added.
	''' </summary>
	Public Sub AddDayColumns(ByVal BeginDay As Short, ByVal EndDay As Short)
		Dim New_Index As Short
		Dim Index As Short

		For Index = BeginDay To EndDay
			With mColumns
				' Each index comes from EntryCount, so new columns follow on from the existing
				' ones. With the four fixed columns in place, days 1 to 3 take indices 5 to 13.
				New_Index = .EntryCount + 1
				' The header splits the day and its label with a carriage return.
				.Add(New_Index, "Supply" & CStr(Index), CStr(Index) & "日" & vbCr & "充值", 50, , Enum_ColDataType.DoubleType, , "0.00")
				New_Index = .EntryCount + 1
				.Add(New_Index, "Consume" & CStr(Index), CStr(Index) & "日" & vbCr & "消费", 50, , Enum_ColDataType.DoubleType, , "0.00")
				New_Index = .EntryCount + 1
				.Add(New_Index, "EndAmount" & CStr(Index), CStr(Index) & "日" & vbCr & "余额", 50, , Enum_ColDataType.DoubleType, , "0.00")
			End With
		Next Index
	End Sub
#End Region

	Public Property CardID() As String
		Get
			Return CType(Me.PropertyValue("CardID"), String)
		End Get
		Set(ByVal Value As String)
			' Assigning the current value leaves Modified untouched, so only a real change marks
			' the object as edited.
			If Value.Equals(CardID) Then Exit Property
			Me.PropertyValue("CardID") = Value
			Me.Modified = True
		End Set
	End Property

	Public Property BusiNo() As Integer
		Get
			Return CType(Me.PropertyValue("BusiNo"), Integer)
		End Get
		Set(ByVal Value As Integer)
			If Value.Equals(BusiNo) Then Exit Property
			Me.PropertyValue("BusiNo") = Value
			Me.Modified = True
		End Set
	End Property

	Public Property SalesName() As String
		Get
			Return CType(Me.PropertyValue("SalesName"), String)
		End Get
		Set(ByVal Value As String)
			If Value.Equals(SalesName) Then Exit Property
			Me.PropertyValue("SalesName") = Value
			Me.Modified = True
		End Set
	End Property

	Public Property ScheduleDate() As Date
		Get
			Return CType(Me.PropertyValue("ScheduleDate"), Date)
		End Get
		Set(ByVal Value As Date)
			If Value.Equals(ScheduleDate) Then Exit Property
			Me.PropertyValue("ScheduleDate") = Value
			Me.Modified = True
		End Set
	End Property

	Public Property BeginDay() As Short
		Get
			Return CType(Me.PropertyValue("BeginDay"), Short)
		End Get
		Set(ByVal Value As Short)
			If Value.Equals(BeginDay) Then Exit Property
			Me.PropertyValue("BeginDay") = Value
			Me.Modified = True
		End Set
	End Property

	Public Property EndDay() As Short
		Get
			Return CType(Me.PropertyValue("EndDay"), Short)
		End Get
		Set(ByVal Value As Short)
			If Value.Equals(EndDay) Then Exit Property
			Me.PropertyValue("EndDay") = Value
			Me.Modified = True
		End Set
	End Property

	Public ReadOnly Property Columns() As clsColumns
		Get
			Columns = mColumns
		End Get
	End Property

	Public Sub New()
		MyBase.New()

		Me.AddProp("BusiNo", 0)
		Me.AddProp("CardID", "")
		Me.AddProp("SalesName", "")
		Me.AddProp("ScheduleDate", Now.Date)
		Me.AddProp("BeginDay", 1)
		' EndDay defaults to the length of the current month, so a 30-day month gives days 1 to 30
		' and 90 day columns.
		Me.AddProp("EndDay", DateTime.DaysInMonth(Now.Year, Now.Month))

		' Day columns are added only here, from the default range. Changing BeginDay or EndDay
		' later does not rebuild them.
		AddDayColumns(BeginDay, EndDay)
	End Sub
End Class
