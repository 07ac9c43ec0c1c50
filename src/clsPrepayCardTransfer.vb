' Records the move of a prepaid card from an old card number to a new one under one business type,
' and maintains the list of such records. clsPrepayCardTransfer registers its fields by name in
' its constructor. FillValue fills those fields from one joined row. Save sends them to a stored
' procedure, but only after ValidBeforeSave passes; the procedure returns the record number.
' GetNewTransferID proposes the next code for the current month. clsPrepayCardTransferEdit
' supplies the list query, the grid columns and the dialog and list forms, and it refuses to
' delete records already marked successful.
Imports ComFun
Imports User.PSNote
Imports ReportSetup
Imports Maintain
Imports Order
Imports System.Data.SqlClient
Imports User.UserDiary
Imports C1.Win.C1FlexGrid

#Region "clsPrepayCardTransfer转卡记录"
''' <summary>
''' One transfer record: the old and new card numbers, their two amounts, the combine flag, the
''' business type and the handler. Each property reads and writes the value registered under the
''' same name in the constructor.
''' </summary>
Public Class clsPrepayCardTransfer : Inherits clsPSNote
#Region "非格式化属性"
    ''' <summary>
    ''' Every setter in this region compares the new value with the current one and sets Modified
    ''' only when they differ, so assigning an equal value leaves the record unmodified. FillValue
    ''' writes these same keys by database column name, so property names must match the column
    ''' names.
    ''' </summary>
    Public Property TransferNo() As Integer
        Get
            Return PropertyValue("TransferNo")
        End Get
        Set(ByVal Value As Integer)
            If Value.Equals(Me.TransferNo) Then
                'If the New value Is the same as the old, do nothing.
            Else
                PropertyValue("TransferNo") = Value
                Modified = True
            End If
        End Set
    End Property

    Public Property TransferID() As String
        Get
            Return PropertyValue("TransferID")
        End Get
        Set(ByVal Value As String)
            If Value.Equals(Me.TransferID) Then
                'If the New value Is the same as the old, do nothing.
            Else
                PropertyValue("TransferID") = Value
                Modified = True
            End If
        End Set
    End Property

    Public Property TransferDate() As DateTime
        Get
            Return PropertyValue("TransferDate")
        End Get
        Set(ByVal Value As DateTime)
            If Value.Equals(Me.TransferDate) Then
                'If the New value Is the same as the old, do nothing.
            Else
                PropertyValue("TransferDate") = Value
                Modified = True
            End If
        End Set
    End Property

    Public Property BusiNo() As Integer
        Get
            Return PropertyValue("BusiNo")
        End Get
        Set(ByVal Value As Integer)
            If Value.Equals(Me.BusiNo) Then
                'If the New value Is the same as the old, do nothing.
            Else
                PropertyValue("BusiNo") = Value
                Modified = True
            End If
        End Set
    End Property

    Public Property BusiID() As String
        Get
            Return PropertyValue("BusiID")
        End Get
        Set(ByVal Value As String)
            If Value.Equals(Me.BusiID) Then
                'If the New value Is the same as the old, do nothing.
            Else
                PropertyValue("BusiID") = Value
                Modified = True
            End If
        End Set
    End Property

    Public Property BusiName() As String
        Get
            Return PropertyValue("BusiName")
        End Get
        Set(ByVal Value As String)
            If Value.Equals(Me.BusiName) Then
                'If the New value Is the same as the old, do nothing.
            Else
                PropertyValue("BusiName") = Value
                Modified = True
            End If
        End Set
    End Property

    Public Property PrepayCardNo() As String
        Get
            Return PropertyValue("PrepayCardNo")
        End Get
        Set(ByVal Value As String)
            If Value.Equals(Me.PrepayCardNo) Then
                'If the New value Is the same as the old, do nothing.
            Else
                PropertyValue("PrepayCardNo") = Value
                Modified = True
            End If
        End Set
    End Property

    Public Property NewPrepayCardNo() As String
        Get
            Return PropertyValue("NewPrepayCardNo")
        End Get
        Set(ByVal Value As String)
            If Value.Equals(Me.NewPrepayCardNo) Then
                'If the New value Is the same as the old, do nothing.
            Else
                PropertyValue("NewPrepayCardNo") = Value
                Modified = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' Save sends this as decimal(7,2), so it must fit five integer digits and two decimals, at
    ''' most 99999.99.
    ''' </summary>
    Public Property EndAmount() As Double
        Get
            Return PropertyValue("EndAmount")
        End Get
        Set(ByVal Value As Double)
            If Value.Equals(Me.EndAmount) Then
                'If the New value Is the same as the old, do nothing.
            Else
                PropertyValue("EndAmount") = Value
                Modified = True
            End If
        End Set
    End Property

    Public Property NewEndAmount() As Double
        Get
            Return PropertyValue("NewEndAmount")
        End Get
        Set(ByVal Value As Double)
            If Value.Equals(Me.NewEndAmount) Then
                'If the New value Is the same as the old, do nothing.
            Else
                PropertyValue("NewEndAmount") = Value
                Modified = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' Chooses the validation path. When True, the new card must already be marked used (IsUsed =
    ''' 1). When False, the new card must not appear in orders, supply records or the daily
    ''' expenditure table.
    ''' </summary>
    Public Property IsCombineToNew() As Boolean
        Get
            Return PropertyValue("IsCombineToNew")
        End Get
        Set(ByVal Value As Boolean)
            If Value.Equals(Me.IsCombineToNew) Then
                'If the New value Is the same as the old, do nothing.
            Else
                PropertyValue("IsCombineToNew") = Value
                Modified = True
            End If
        End Set
    End Property

    Public Property HandlerNo() As Integer
        Get
            Return PropertyValue("HandlerNo")
        End Get
        Set(ByVal Value As Integer)
            If Value.Equals(Me.HandlerNo) Then
                'If the New value Is the same as the old, do nothing.
            Else
                PropertyValue("HandlerNo") = Value
                Modified = True
            End If
        End Set
    End Property

    Public Property HandlerID() As String
        Get
            Return PropertyValue("HandlerID")
        End Get
        Set(ByVal Value As String)
            If Value.Equals(Me.HandlerID) Then
                'If the New value Is the same as the old, do nothing.
            Else
                PropertyValue("HandlerID") = Value
                Modified = True
            End If
        End Set
    End Property

    Public Property HandlerName() As String
        Get
            Return PropertyValue("HandlerName")
        End Get
        Set(ByVal Value As String)
            If Value.Equals(Me.HandlerName) Then
                'If the New value Is the same as the old, do nothing.
            Else
                PropertyValue("HandlerName") = Value
                Modified = True
            End If
        End Set
    End Property

    Public Property Remark() As String
        Get
            Return PropertyValue("Remark")
        End Get
        Set(ByVal Value As String)
            If Value.Equals(Me.Remark) Then
                'If the New value Is the same as the old, do nothing.
            Else
                PropertyValue("Remark") = Value
                Modified = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' Save does not send this field. The edit class's Delete reads it from the table and refuses
    ''' rows where it is 1.
    ''' </summary>
    Public Property IsSuccess() As Boolean
        Get
            Return PropertyValue("IsSuccess")
        End Get
        Set(ByVal Value As Boolean)
            If Value.Equals(Me.IsSuccess) Then
                'If the New value Is the same as the old, do nothing.
            Else
                PropertyValue("IsSuccess") = Value
                Modified = True
            End If
        End Set
    End Property

    Public Property SupplyID() As String
        Get
            Return PropertyValue("SupplyID")
        End Get
        Set(ByVal Value As String)
            If Value.Equals(Me.SupplyID) Then
                'If the New value Is the same as the old, do nothing.
            Else
                PropertyValue("SupplyID") = Value
                Modified = True
            End If
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Finds the highest existing TransferID that starts with sChar plus the server date as yyMM
    ''' and has length 10, then adds one to its last four digits. Example: if the highest match ends
    ''' in 0041, the result is sChar + yyMM + 0042. The length filter matches only codes built from
    ''' a two-character prefix (2 + 4 + 4 = 10). On any error it alerts and returns "".
    ''' </summary>
    Public Shared Function GetNewTransferID(Optional ByVal sChar As String = "PT") As String
        Try
            ' ServerDate is used rather than Now, so the month in the code follows the server's
            ' clock.
            Dim sD As String = Format(ServerDate, "yyMM")
            Dim sSqlStr As String
            sSqlStr = "Select Max(" & "TransferID" & ") As " & "TransferID" & _
            " From " & "crPrepayCardTransfer" & " "
            ' Quotes in sChar are doubled so the prefix stays a single SQL string literal.
            sSqlStr = sSqlStr & "Where " & "TransferID" & " Like '" & Replace(sChar, "'", "''") & sD & "%' "
            sSqlStr = sSqlStr & "And Len(" & "TransferID" & ") = 10 "
            Dim ds As DataSet
            ds = GetDataSet(sSqlStr)
            Dim sID As String
            ' Max over no matching rows yields NULL, so the first code of a month ends in 0001.
            If IsNull(ds.Tables(0).Rows(0).Item("TransferID")) Then
                sID = sChar & sD & "0001"
            Else
                ' Val of the four trailing characters plus one, padded back to four digits with
                ' "0000".
                sID = sChar & sD & Format(Val(Right(ds.Tables(0).Rows(0).Item("TransferID"), 4)) + 1, "0000")
            End If
            Return sID
        Catch ex As Exception
            AlertError(ex)
        End Try
        Return ""
    End Function

#Region " 构造函数 "
    ''' <summary>
    ''' Every property must be registered here with its default before any getter runs, since
    ''' getters read by name. TransferDate defaults to the local date, but ValidBeforeSave requires
    ''' it to equal the ledger period date.
    ''' </summary>
    Public Sub New()
        MyBase.new()
        AddProp("TransferNo", 0)
        AddProp("TransferID", "")
        AddProp("TransferDate", Now.Date())
        AddProp("BusiNo", 0)
        AddProp("BusiID", "")
        AddProp("BusiName", "")
        AddProp("PrepayCardNo", "")
        AddProp("NewPrepayCardNo", "")
        AddProp("EndAmount", CDbl(0))
        AddProp("NewEndAmount", CDbl(0))
        AddProp("IsCombineToNew", False)
        AddProp("HandlerNo", 0)
        AddProp("HandlerID", "")
        AddProp("HandlerName", "")
        AddProp("Remark", "")
        AddProp("IsSuccess", False)
        AddProp("SupplyID", "")
    End Sub
#End Region

#Region " 实现抽象方法 "

    ''' <summary>
    ''' These names drive the generic record handling. ValidBeforeSave's duplicate-code query is
    ''' also built from TableName, RecNoFieldName and RecIDFieldName.
    ''' </summary>
    Protected Overrides Sub SetTableField()
        PropertyValue("TableName") = "crPrepayCardTransfer"
        PropertyValue("RecNoFieldName") = "TransferNo"
        PropertyValue("RecIDFieldName") = "TransferID"
        PropertyValue("RecNameFieldName") = ""
    End Sub

    ''' <summary>
    ''' The generic record number is TransferNo itself, so a new record has RecNo 0 until Save reads
    ''' back the assigned number.
    ''' </summary>
    Public Overrides Property RecNo() As Integer
        Get
            Return Me.TransferNo
        End Get
        Set(ByVal Value As Integer)
            Me.TransferNo = Value
        End Set
    End Property

    ''' <summary>
    ''' Loads one record by number. It uses the same joins as GetSelectString to add the business ID
    ''' and name, the handler's ID and name, and the preparer's user ID. The result is True only
    ''' after every column is copied. An empty result or an exception falls through to hError, so
    ''' the function returns its default of False.
    ''' </summary>
    Public Overrides Function FillValue(ByVal RecNo As Integer) As Boolean
        Dim sSQL As String

        sSQL = "Select crPrepayCardTransfer.*,"
        sSQL &= "pbBusiType.BusiID,"
        sSQL &= "pbBusiType.BusiName,"
        sSQL &= "Handler.EmpID as HandlerID,"
        sSQL &= "Handler.EmpName As HandlerName,"
        sSQL &= "Preparer.UserID As PreparerID "
        sSQL &= "From crPrepayCardTransfer Left Join pbBusiType On crPrepayCardTransfer.BusiNo = pbBusiType.BusiNo "
        sSQL &= "Left Join pbEmployee As Handler On Handler.EmpNo = crPrepayCardTransfer.HandlerNo "
        sSQL &= "Left Join pbSysUsers As Preparer On Preparer.UserNo = crPrepayCardTransfer.PreparerNo "
        sSQL &= "Where crPrepayCardTransfer.TransferNo = " & RecNo


        Dim ds As DataSet

        ds = GetDataSet(sSQL)
        Try


            ' Each empty case jumps past the copy loop, leaving the properties unchanged and the
            ' result False.
            If ds Is Nothing Then GoTo hError
            If ds.Tables.Count = 0 Then GoTo hError
            If ds.Tables(0).Rows.Count = 0 Then GoTo hError

            With ds.Tables(0)
                Dim dr As DataRow = .Rows(0)
                Dim col As DataColumnCollection = .Columns
                For i As Integer = 0 To col.Count - 1
                    ' Each column, including the aliases HandlerID, HandlerName and PreparerID, is
                    ' written under its own name. vDBNull converts NULLs according to the column's
                    ' data type, so left-join misses do not store DBNull.
                    PropertyValue(col(i).ColumnName) = vDBNull(dr(i), col(i).DataType)
                Next
            End With
            FillValue = True

            ' The values were written directly rather than through the setters, and now match the
            ' stored row, so the record is marked unchanged.
            Modified = False

        Catch ex As Exception
            AlertError(ex)
            ' Jumping out of Catch still runs Finally, so the dataset is disposed before the label
            ' is reached.
            GoTo hError
        Finally
            Try
                ' The inner Try absorbs any disposal error, including the case where GetDataSet
                ' returned Nothing.
                ds.Dispose()
            Catch ex As Exception
            End Try
        End Try
        Exit Function
hError:


    End Function

    ''' <summary>
    ''' The checks run in a fixed order, and the first failure alerts and stops. Every early exit
    ''' leaves the result at its default of False; only the line near the end sets True. Exceptions
    ''' from the database checks are alerted and also yield False.
    ''' </summary>
    Public Overrides Function ValidBeforeSave() As Boolean
        '功能:检查录入的数据,确认其准确性,为保存做准备.
        If IsEmptyStr(TransferID) Then
            Alert("请输入记录单代码。")
            ValidBeforeSave = False
        ElseIf IsEmptyStr(PrepayCardNo) Then
            Alert("请输入待转的预付费卡号。")
            ValidBeforeSave = False
        ElseIf IsEmptyStr(NewPrepayCardNo) Then
            Alert("请输入转入预付费卡号。")
            ValidBeforeSave = False
        Else
            Dim dBaseDate As Date
            ' The ledger period date is a system parameter. Only the date parts are compared, so a
            ' TransferDate with a time still passes if the day matches.
            dBaseDate = ReadSystemParam(Enum_SystemParam.CR_Period)
            If Me.TransferDate.Date <> dBaseDate.Date Then
                Alert("当前台帐日期为：" & Format(dBaseDate, "yyyy年MM月dd日") & "。转卡记录日期必须和当前台帐日期相同。")
                Exit Function
            End If
            Try
                Dim sSQL As String
                ' The duplicate-code check excludes the record's own number. Editing a saved
                ' record without changing its code therefore passes, and a new record (RecNo 0) is
                ' checked against all rows.
                sSQL = "Select " & RecNoFieldName & " From " & TableName & " "
                sSQL = sSQL & "Where " & RecNoFieldName & " <> " & RecNo & " "
                sSQL = sSQL & "And " & RecIDFieldName & " = '" & Replace(TransferID, "'", "''") & "' "
                ' Any answer other than NoRecord blocks the save, so the check fails closed.
                If ExistsRecord2(sSQL) <> Enum_ExistsRecord.NoRecord Then
                    Alert("记录单编号：" & TransferID & " 已存在。")
                    Exit Function
                End If

                Dim BusiType As New clsBusiType
                If BusiType.ValidRecord(BusiNo) = False Then
                    Alert("业务种类不存在。")
                    Exit Function
                End If

                ' The old card must appear in at least one order line whose order belongs to this
                ' business type.
                sSQL = "Select Top 1 crOrder.OrderNo From crOrderTelCode Left Join crOrder On crOrder.OrderNo = crOrderTelCode.OrderNo "
                sSQL = sSQL & " Where crOrderTelCode.CardID = '" & Replace(PrepayCardNo, "'", "''") & "' "
                sSQL = sSQL & " And crOrder.BusiNo = " & BusiNo & " "
                ' Here only a definite Record result lets validation continue.
                If ExistsRecord2(sSQL) <> Enum_ExistsRecord.Record Then
                    Alert("在业务：" & BusiName & " 的订单中没有编号为：" & PrepayCardNo & " 的预付费卡。")
                    Exit Function
                End If

                ' The old card must also exist in the card master table under the same business
                ' type.
                sSQL = "Select CardNo From crPrepayCard Where CardID = '" & Replace(PrepayCardNo, "'", "''") & "' And BusiNo =" & BusiNo
                If ExistsRecord2(sSQL) <> Enum_ExistsRecord.Record Then
                    Alert("原卡号：" & PrepayCardNo & " 在预付费卡资料库中不存在。")
                    Exit Function
                End If

                sSQL = "Select CardNo From crPrepayCard Where CardID = '" & Replace(NewPrepayCardNo, "'", "''") & "' And BusiNo =" & BusiNo
                ' When combining, the new card must already be in use. This extra condition turns
                ' an unused card into a failure.
                If IsCombineToNew Then sSQL &= " And IsUsed =1 "
                If ExistsRecord2(sSQL) <> Enum_ExistsRecord.Record Then
                    If IsCombineToNew Then
                        Alert("新卡号：" & NewPrepayCardNo & " 在预付费卡资料库中不存在，或者状态为未使用，你不能把旧卡合并到新卡。")
                    Else
                        Alert("新卡号：" & NewPrepayCardNo & " 在预付费卡资料库中不存在。")
                    End If
                    Exit Function
                End If

                ' When the new card replaces the old one, it must be unused in every place
                ' checked: order lines for this business, supply records for this business, and
                ' the daily expenditure table. The last query is not filtered by business type, so
                ' use under any business blocks the transfer.
                If IsCombineToNew = False Then '如果一旦使用新的卡，要检查是否订单中存在，充值记录中充值过，“预付费卡充值、消费、余额一览表”中存在，
                    sSQL = "Select Top 1 crOrder.OrderNo From crOrderTelCode Left Join crOrder On crOrder.OrderNo = crOrderTelCode.OrderNo "
                    sSQL = sSQL & " Where crOrderTelCode.CardID = '" & Replace(NewPrepayCardNo, "'", "''") & "' "
                    sSQL = sSQL & " And crOrder.BusiNo = " & BusiNo & " "
                    If ExistsRecord2(sSQL) <> Enum_ExistsRecord.NoRecord Then
                        Alert("在业务：" & BusiName & " 的订单中已经使用编号为：" & NewPrepayCardNo & " 的预付费卡,你不能执行新卡代替旧卡的转卡操作。")
                        Exit Function
                    End If

                    sSQL = "Select Top 1 crPrepayCardSupply.SupplyNo From crPrepayCardSupply "
                    sSQL = sSQL & " Where PrepayCardNo = '" & Replace(NewPrepayCardNo, "'", "''") & "' "
                    sSQL = sSQL & " And BusiNo = " & BusiNo
                    If ExistsRecord2(sSQL) <> Enum_ExistsRecord.NoRecord Then
                        Alert("在充值记录中已经使用编号为：" & NewPrepayCardNo & " 的预付费卡,你不能执行新卡代替旧卡的转卡操作。")
                        Exit Function
                    End If

                    sSQL = "Select Top 1 PrepayCardNo From crDailyExpenditure Where PrepayCardNo = '" & Replace(NewPrepayCardNo, "'", "''") & "' "
                    If ExistsRecord2(sSQL) <> Enum_ExistsRecord.NoRecord Then
                        Alert("在预付费卡充值、消费、余额一览表中存在编号为：" & NewPrepayCardNo & " 的预付费卡,你不能执行新卡代替旧卡的转卡操作。")
                        Exit Function
                    End If
                End If

                ValidBeforeSave = True
            Catch ex As Exception
                AlertError(ex)
            End Try
        End If


    End Function

    ''' <summary>
    ''' 插入一行转卡记录
    ''' </summary>
    Public Overrides Function Save(ByVal IsAddNew As Boolean) As Boolean
        '对象只负责将自已的属性存入数据库
        If ValidBeforeSave() = False Then Return False
        ' Writing is delegated to the stored procedure spcr_SavecrPrepayCardTransfer. IsAddNew is
        ' not consulted; TransferNo (0 for a new record) is sent as input/output so that the
        ' assigned number comes back.
        Dim cmd As New SqlCommand()
        Try
            cmd.CommandText = "spcr_SavecrPrepayCardTransfer"
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.AddWithValue("@TransferNo", TransferNo)
            cmd.Parameters("@TransferNo").Direction = ParameterDirection.InputOutput

            cmd.Parameters.AddWithValue("@TransferID", TransferID)
            cmd.Parameters.AddWithValue("@TransferDate", TransferDate)

            cmd.Parameters.AddWithValue("@BusiNo", BusiNo)
            cmd.Parameters.AddWithValue("@PrepayCardNo", PrepayCardNo)
            cmd.Parameters.AddWithValue("@NewPrepayCardNo", NewPrepayCardNo)

            ' Both amounts are added with an explicit Decimal type of precision 7 and scale 2,
            ' rather than through AddWithValue, so the Double values are passed as a two-decimal
            ' amount.
            cmd.Parameters.Add("@EndAmount", SqlDbType.Decimal)
            cmd.Parameters("@EndAmount").Precision = 7
            cmd.Parameters("@EndAmount").Scale = 2
            cmd.Parameters("@EndAmount").Value = EndAmount

            cmd.Parameters.Add("@NewEndAmount", SqlDbType.Decimal)
            cmd.Parameters("@NewEndAmount").Precision = 7
            cmd.Parameters("@NewEndAmount").Scale = 2
            cmd.Parameters("@NewEndAmount").Value = NewEndAmount

            cmd.Parameters.AddWithValue("@IsCombineToNew", IsCombineToNew)
            cmd.Parameters.AddWithValue("@Remark", Remark)
            cmd.Parameters.AddWithValue("@HandlerNo", HandlerNo)
            ' PreparerNo comes from the base class. IsSuccess and SupplyID are not passed here.
            cmd.Parameters.AddWithValue("@PreparerNo", PreparerNo)
            ' On failure, Exit Try skips the read-back and the Modified reset. Finally still
            ' disposes the command, and the function returns False.
            If ExecuteCommand(cmd, True) = False Then Exit Try
            ' Reading the output parameter gives a newly inserted record its number, so later
            ' saves target the same row.
            Me.TransferNo = cmd.Parameters("@TransferNo").Value
            Modified = False
            Return True
        Catch ex As Exception
            AlertError(ex)
        Finally
            cmd.Dispose()
        End Try
    End Function
#End Region

End Class
#End Region

#Region "clsPrepayCardTransferEdit预付费卡转卡记录维护"
''' <summary>
''' Maintenance side of the transfer records, with the list query, the grid columns and the forms.
''' It also holds filter values: a business type, a date-limit switch and a date range.
''' </summary>
Public Class clsPrepayCardTransferEdit : Inherits clsPSNoteEdit

#Region "构造函数"
    Public Sub New()
        MyBase.new()
        AddProp("BusiNo", 0)
        AddProp("LimitDate", False)
        AddProp("BeginDate", Now.Date())
        AddProp("EndDate", Now.Date())
    End Sub
#End Region

#Region " 实现抽象方法 "
    ''' <summary>
    ''' Refuses deletion when the stored row has IsSuccess = 1. Any ExistsRecord2 answer other than
    ''' NoRecord blocks deletion. A diary entry is written only after the base delete succeeds.
    ''' Otherwise the function returns its default of False.
    ''' </summary>
    Public Overrides Function Delete(ByVal RecNo As Integer) As Boolean
        'UI只能访问NoteEdit，不能访问Note，对Note的访问通过NoteEdit来完成
        If ExistsRecord2("Select TransferNo From crPrepayCardTransfer Where TransferNo = " & RecNo & " And IsSuccess = 1 ") <> Enum_ExistsRecord.NoRecord Then
            Alert("该记录已经被成功转卡不能被删除。")
            Return False
        End If
        ' The code is looked up first so the diary entry can still name it once the row is
        ' deleted.
        Dim RecID As String = GetNewNote().GetRecIDFromNo(RecNo)
        If MyBase.Delete(RecNo) Then
            UserDiary.WriteDiary(UserDiary.Enum_SystemList.PrepayCard, "M_PrepayCardTransfer", "删除", "成功 单据ID：" & RecID)
            Return True
        End If
    End Function

    Public Overrides Function GetNewNote() As IPSNote
        Return New clsPrepayCardTransfer
    End Function

    Public Overrides Function GetNewNoteEditDlg() As IPSNoteDlg
        Return New frmPrepayCardTransfer
    End Function

    ''' <summary>
    ''' No separate note-type object exists for transfer records.
    ''' </summary>
    Public Overrides Function GetNewNoteType() As IPSSimpleNote
        Return Nothing
    End Function

    Public Overrides Function GetNewRecordListForm() As IPSRecordListForm
        Return New frmPrepayCardTransferListForm
    End Function

    ''' <summary>
    ''' Field names must match columns produced by GetSelectString. BusiID, BusiName, HandlerName
    ''' and PreparerID come from the joined tables, not from crPrepayCardTransfer. Amount columns
    ''' are right-aligned with format "0.00".
    ''' </summary>
    Public Overrides Sub InitialColumns()
        mColumns = New clsColumns
        Title = "M_PrepayCardTransfer"
        ListFormCaption = "预费卡转卡记录维护"
        With mColumns
            .Add(1, "TransferID", "转卡记录编号", 100, TextAlignEnum.LeftTop, Enum_ColDataType.Text_Normal, Enum_ColApplyFor.List, "", False, "", False, False, "")
            .Add(2, "TransferDate", "转卡日期", 100, TextAlignEnum.LeftTop, Enum_ColDataType.DateType, Enum_ColApplyFor.List, "", False, "", False, False, "")

            .Add(3, "BusiID", "业务代码", 100, TextAlignEnum.LeftTop, Enum_ColDataType.Text_Normal, Enum_ColApplyFor.List, "", False, "", False, False, "")
            .Add(4, "BusiName", "业务名称", 100, TextAlignEnum.LeftTop, Enum_ColDataType.Text_Normal, Enum_ColApplyFor.List, "", False, "", False, False, "")

            .Add(5, "PrepayCardNo", "原卡号", 100, TextAlignEnum.LeftTop, Enum_ColDataType.Text_Normal, Enum_ColApplyFor.List, "", False, "", False, False, "")
            .Add(6, "EndAmount", "原卡号余额", 100, TextAlignEnum.RightCenter, Enum_ColDataType.DoubleType, Enum_ColApplyFor.List, "0.00", False, "", False, False, "")

            .Add(7, "NewPrepayCardNo", "新卡号", 100, TextAlignEnum.LeftTop, Enum_ColDataType.Text_Normal, Enum_ColApplyFor.List, "", False, "", False, False, "")
            .Add(8, "NewEndAmount", "新卡号余额", 100, TextAlignEnum.RightCenter, Enum_ColDataType.DoubleType, Enum_ColApplyFor.List, "0.00", False, "", False, False, "")

            .Add(9, "HandlerName", "转卡人", 100, TextAlignEnum.LeftTop, Enum_ColDataType.Text_Normal, Enum_ColApplyFor.List, "", False, "", False, False, "")
            .Add(10, "Remark", "备注", 100, TextAlignEnum.LeftTop, Enum_ColDataType.Text_Normal, Enum_ColApplyFor.List, "", False, "", False, False, "")
            .Add(11, "PreparerID", "编制", 100, TextAlignEnum.LeftTop, Enum_ColDataType.Text_Normal, Enum_ColApplyFor.List, "", False, "", False, False, "")
        End With

    End Sub

    ''' <summary>
    ''' Same joins as FillValue, but without a record filter. Wrapping the query as derived table t
    ''' lets columns, including the aliases, be filtered by plain name. Where 1 = 1 lets further
    ''' conditions be appended, each starting with And.
    ''' </summary>
    Public Overrides Function GetSelectString() As String
        Dim sSQL As String

        sSQL = "Select crPrepayCardTransfer.*,"
        sSQL &= "pbBusiType.BusiID,"
        sSQL &= "pbBusiType.BusiName,"
        sSQL &= "Handler.EmpID as HandlerID,"
        sSQL &= "Handler.EmpName As HandlerName,"
        sSQL &= "Preparer.UserID As PreparerID "
        sSQL &= "From crPrepayCardTransfer Left Join pbBusiType On crPrepayCardTransfer.BusiNo = pbBusiType.BusiNo "
        sSQL &= "Left Join pbEmployee As Handler On Handler.EmpNo = crPrepayCardTransfer.HandlerNo "
        sSQL &= "Left Join pbSysUsers As Preparer On Preparer.UserNo = crPrepayCardTransfer.PreparerNo "

        Return "Select * From (" & sSQL & ") as t Where 1 = 1 "

    End Function
#End Region

#Region " 透明属性 "
    ''' <summary>
    ''' BusiNo and LimitDate mark the object modified only when the value changes. BeginDate and
    ''' EndDate are stored without a comparison and never set Modified.
    ''' </summary>
    Public Property BusiNo() As Integer
        Get
            Return PropertyValue("BusiNo")
        End Get
        Set(ByVal Value As Integer)
            If Value.Equals(Me.BusiNo) Then
                'If the New value Is the same as the old, do nothing.
            Else
                PropertyValue("BusiNo") = Value
                Modified = True
            End If
        End Set
    End Property

    Public Property LimitDate() As Boolean
        Get
            Return PropertyValue("LimitDate")
        End Get
        Set(ByVal Value As Boolean)
            If Value.Equals(Me.LimitDate) Then
            Else
                PropertyValue("LimitDate") = Value
                Modified = True
            End If
        End Set
    End Property

    Public Property BeginDate() As Date
        Get
            Return PropertyValue("BeginDate")
        End Get
        Set(ByVal Value As Date)
            PropertyValue("BeginDate") = Value
        End Set
    End Property

    Public Property EndDate() As Date
        Get
            Return PropertyValue("EndDate")
        End Get
        Set(ByVal Value As Date)
            PropertyValue("EndDate") = Value
        End Set
    End Property
#End Region

    ''' <summary>
    ''' Names BusiNo as the type field, matching the BusiNo filter property and the column of that
    ''' name in the list query.
    ''' </summary>
    Public Overrides Function GetTypeNoFieldName() As String
        Return "BusiNo"
    End Function


End Class
#End Region
