Imports System.Data.SqlClient
Imports ComFun.ModuleCommonFunction
Imports Infragistics.Win.UltraWinEditors

''' <summary>
''' A billing period (帐期) of a business type (pbBusiPeriod): named, in a year, from BeginDate
''' to EndDate.
''' </summary>
Public Class clsBusiPeriod
    Inherits User.PSNote.clsPSNote

    Public Sub New()
        MyBase.New()
        AddProp("PeriodNo", 0)
        AddProp("BusiNo", 0)
        AddProp("PeriodYear", 0)
        AddProp("PeriodName", "")
        AddProp("BeginDate", Date.MinValue)
        AddProp("EndDate", Date.MinValue)
    End Sub

    Public Property PeriodNo() As Integer
        Get
            Return PropertyValue("PeriodNo")
        End Get
        Set(ByVal Value As Integer)
            If Value.Equals(Me.PeriodNo) Then Exit Property
            PropertyValue("PeriodNo") = Value
            Modified = True
        End Set
    End Property

    Public Property BusiNo() As Integer
        Get
            Return PropertyValue("BusiNo")
        End Get
        Set(ByVal Value As Integer)
            If Value.Equals(Me.BusiNo) Then Exit Property
            PropertyValue("BusiNo") = Value
            Modified = True
        End Set
    End Property

    Public Property BeginDate() As Date
        Get
            Return PropertyValue("BeginDate")
        End Get
        Set(ByVal Value As Date)
            If Value.Equals(Me.BeginDate) Then Exit Property
            PropertyValue("BeginDate") = Value
            Modified = True
        End Set
    End Property

    Public Overrides Property RecNo() As Integer
        Get
            Return PeriodNo
        End Get
        Set(ByVal Value As Integer)
            PeriodNo = Value
        End Set
    End Property

    Protected Overrides Sub SetTableField()
        PropertyValue("TableName") = "pbBusiPeriod"
        PropertyValue("RecNoFieldName") = "PeriodNo"
        PropertyValue("RecIDFieldName") = "PeriodName"
        PropertyValue("RecNameFieldName") = "PeriodName"
    End Sub

    ''' <summary>
    ''' Loads one period by PeriodNo. Returns False, leaving the properties as they were, when there
    ''' is no such period (PeriodNo 0 is none chosen).
    ''' </summary>
    Public Overrides Function FillValue(ByVal RecNo As Integer) As Boolean
        Dim cmd As New SqlCommand("Select PeriodNo, BusiNo, PeriodYear, PeriodName, BeginDate, EndDate From pbBusiPeriod Where PeriodNo = @PeriodNo")
        cmd.Parameters.AddWithValue("@PeriodNo", RecNo)
        Return FillFromCommand(cmd)
    End Function

    ''' <summary>
    ''' Periods are only read by this module; it has no way to write one.
    ''' </summary>
    Public Overrides Function Save(ByVal IsAddNew As Boolean) As Boolean
        Return False
    End Function

    Public Overrides Function ValidBeforeSave() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Fills a combo with the periods of one business type in one year, in date order
    ''' (DataValue PeriodNo, DisplayText PeriodName), and selects PeriodNo when it is among them.
    ''' </summary>
    Public Sub Fillucmb(ByVal ucmb As UltraComboEditor, ByVal PeriodYear As Integer, ByVal BusiNo As Integer, ByVal PeriodNo As Integer)
        Dim cmd As New SqlCommand("Select PeriodNo, PeriodName From pbBusiPeriod Where BusiNo = @BusiNo And PeriodYear = @PeriodYear Order By BeginDate")
        cmd.Parameters.AddWithValue("@BusiNo", BusiNo)
        cmd.Parameters.AddWithValue("@PeriodYear", PeriodYear)
        Dim ds As DataSet = GetDataSet(cmd)
        If ds Is Nothing Then Exit Sub

        With ucmb
            .Items.Clear()
            For Each dr As DataRow In ds.Tables(0).Rows
                If PeriodNo.Equals(.Items.Add(CInt(dr("PeriodNo")), CStr(dr("PeriodName"))).DataValue) Then
                    .SelectedIndex = .Items.Count - 1
                End If
            Next
        End With
    End Sub

End Class
