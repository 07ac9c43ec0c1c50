-- The PrepayCard database in SQLite's dialect, run by the SQL Server stand-in (stubs/SqlServer) when the file that
-- the connection string names is missing. Text columns ignore case as SQL Server's default collation does; dates are
-- text 'yyyy-MM-dd HH:mm:ss'; money is decimal; a number column of SQL Server is int.

-- System parameters, read by ComFun.ReadSystemParam (ParamName = the Enum_SystemParam member's name).
Create Table pbSystemParam(ParamName text Collate NoCase Primary Key, ParamValue text Collate NoCase);

-- Business types (Maintain.clsBusiType). BillDetailTableName: the table of the type's call records (crBillDetailNew when
-- empty); CanImport*: the amounts that may be imported for it; IsImport: its bills come from outside (the 200 cards)
-- rather than being entered here. BusiNo 3 is clsBusiType.BusiTypeEnum.Prepay200.
Create Table pbBusiType(
    BusiNo int Primary Key, BusiID text Collate NoCase, BusiName text Collate NoCase,
    BillDetailTableName text Collate NoCase, CanImportEndAmount bit, CanImportSupply bit, CanImportConsume bit, IsImport bit);
Insert Into pbBusiType Values(1, 'CMS', 'CMS预付费卡', 'crBillDetailNew', 1, 1, 0, 0);
Insert Into pbBusiType Values(2, 'IP', 'IP长途预付费卡', 'crBillDetailNew', 1, 0, 0, 0);
Insert Into pbBusiType Values(3, '200', '200预付费卡', 'crBillDetail200', 1, 1, 1, 1);

-- Employees (Maintain.clsEmployee); PartType: their sales roles, the bits of User.PartType.
Create Table pbEmployee(EmpNo int Primary Key, EmpID text Collate NoCase, EmpName text Collate NoCase, PartType int);
Insert Into pbEmployee Values(1, 'E001', '张明', 1);
Insert Into pbEmployee Values(2, 'E002', '李芳', 2);
Insert Into pbEmployee Values(3, 'E003', '王强', 4);
Insert Into pbEmployee Values(4, 'E004', '赵丽', 0);

-- Billing periods (Maintain.clsBusiPeriod): each business type's months, five years either side of the year the
-- database is made.
Create Table pbBusiPeriod(
    PeriodNo integer Primary Key, BusiNo int, PeriodYear int, PeriodName text Collate NoCase, BeginDate datetime,
    EndDate datetime);
Insert Into pbBusiPeriod(BusiNo, PeriodYear, PeriodName, BeginDate, EndDate)
    With Recursive m(d) As (
        Select date('now', 'localtime', 'start of year', '-5 years')
        Union All Select date(d, '+1 month') From m Where d < date('now', 'localtime', 'start of year', '+5 years', '+11 months'))
    Select BusiNo, Cast(strftime('%Y', d) As int), strftime('%Y', d) || '年' || strftime('%m', d) || '月',
        d || ' 00:00:00', date(d, '+1 month', '-1 day') || ' 23:59:59'
    From m, pbBusiType Order By BusiNo, d;

Create Table pbSysUsers(
    UserNo int Primary Key, UserID text Collate NoCase, UserName text Collate NoCase, UserGroup int, EmpNo int, PartType int,
    IsRelativeToEmp bit);
Create Table pbUserRight(UserNo int, FunctionName text Collate NoCase, TypeNo int, UserRight int, RightApply int);
Create Table pbUserRelativeEmp(UserNo int, EmpNo int);
Create Table pbUserDiary(
    DiaryNo integer Primary Key Autoincrement, LogTime datetime, UserNo int, SystemList text Collate NoCase,
    ModuleName text Collate NoCase, Action text Collate NoCase, Description text Collate NoCase);
Create Table pbReportCriteria(UserNo int, Title text Collate NoCase, Criteria text Collate NoCase);
Create Table pbReportFormat(
    FormatNo integer Primary Key Autoincrement, UserNo int, Title text Collate NoCase, FormatName text Collate NoCase,
    FormatData text);

-- Cards, orders and the phone numbers of an order, each bound to a card.
Create Table crPrepayCard(
    CardNo int Primary Key, CardID text Collate NoCase Unique, Password text Collate NoCase, IsUsed bit, BusiNo int,
    SalesNo int, PreparerNo int);
Create Table crOrder(
    OrderNo int Primary Key, OrderID text Collate NoCase, OrderDate datetime, OrderStatus int, CustomerID text Collate NoCase,
    CustomerName text Collate NoCase, BusiNo int, SalesNo int, DocSalesNo int, TelSalesNo int);
-- PrepayCardNo is the card's number as text, as in the other cr tables (the top-up list's order filter reads it).
Create Table crOrderTelCode(
    OrderNo int, EntryNo int, TelCode text Collate NoCase, CardNo int, CardID text Collate NoCase,
    PrepayCardNo text Collate NoCase Generated Always As (CardID) Virtual,
    Primary Key(OrderNo, EntryNo));

-- Top-ups and card transfers, written by the stored procedures of stubs/SqlServer.
Create Table crPrepayCardSupply(
    SupplyNo int Primary Key, SupplyID text Collate NoCase Unique, BusiNo int, CardNo int, PrepayCardNo text Collate NoCase,
    SupplyDate datetime, BeginAvgAmount decimal(18,4), MonthAvgAmount decimal(18,4), EndAmount decimal(18,4),
    IsNoEndAmount bit, SupplyForDays smallint, ToSupplyAmount decimal(18,4), SupplyAmount decimal(18,4),
    HandlerNo int, PreparerNo int, Remark text Collate NoCase);
Create Table crPrepayCardTransfer(
    TransferNo int Primary Key, TransferID text Collate NoCase Unique, TransferDate datetime, BusiNo int,
    PrepayCardNo text Collate NoCase, NewPrepayCardNo text Collate NoCase, EndAmount decimal(7,2), NewEndAmount decimal(7,2),
    IsCombineToNew bit, HandlerNo int, PreparerNo int, Remark text Collate NoCase, IsSuccess bit Default 0,
    SupplyID text Collate NoCase);

-- The ledger: one row per card and month, with the top-up, consumption and balance of each day (Null = no data).
Create Table crDailyExpenditure(
    [Year] int, [Month] int, CardNo int, PrepayCardNo text Collate NoCase, BusiNo int,
    BeginAmount decimal(18,4), BeginAvgAmount decimal(18,4),
    Supply1 decimal(18,4), Consume1 decimal(18,4), EndAmount1 decimal(18,4),
    Supply2 decimal(18,4), Consume2 decimal(18,4), EndAmount2 decimal(18,4),
    Supply3 decimal(18,4), Consume3 decimal(18,4), EndAmount3 decimal(18,4),
    Supply4 decimal(18,4), Consume4 decimal(18,4), EndAmount4 decimal(18,4),
    Supply5 decimal(18,4), Consume5 decimal(18,4), EndAmount5 decimal(18,4),
    Supply6 decimal(18,4), Consume6 decimal(18,4), EndAmount6 decimal(18,4),
    Supply7 decimal(18,4), Consume7 decimal(18,4), EndAmount7 decimal(18,4),
    Supply8 decimal(18,4), Consume8 decimal(18,4), EndAmount8 decimal(18,4),
    Supply9 decimal(18,4), Consume9 decimal(18,4), EndAmount9 decimal(18,4),
    Supply10 decimal(18,4), Consume10 decimal(18,4), EndAmount10 decimal(18,4),
    Supply11 decimal(18,4), Consume11 decimal(18,4), EndAmount11 decimal(18,4),
    Supply12 decimal(18,4), Consume12 decimal(18,4), EndAmount12 decimal(18,4),
    Supply13 decimal(18,4), Consume13 decimal(18,4), EndAmount13 decimal(18,4),
    Supply14 decimal(18,4), Consume14 decimal(18,4), EndAmount14 decimal(18,4),
    Supply15 decimal(18,4), Consume15 decimal(18,4), EndAmount15 decimal(18,4),
    Supply16 decimal(18,4), Consume16 decimal(18,4), EndAmount16 decimal(18,4),
    Supply17 decimal(18,4), Consume17 decimal(18,4), EndAmount17 decimal(18,4),
    Supply18 decimal(18,4), Consume18 decimal(18,4), EndAmount18 decimal(18,4),
    Supply19 decimal(18,4), Consume19 decimal(18,4), EndAmount19 decimal(18,4),
    Supply20 decimal(18,4), Consume20 decimal(18,4), EndAmount20 decimal(18,4),
    Supply21 decimal(18,4), Consume21 decimal(18,4), EndAmount21 decimal(18,4),
    Supply22 decimal(18,4), Consume22 decimal(18,4), EndAmount22 decimal(18,4),
    Supply23 decimal(18,4), Consume23 decimal(18,4), EndAmount23 decimal(18,4),
    Supply24 decimal(18,4), Consume24 decimal(18,4), EndAmount24 decimal(18,4),
    Supply25 decimal(18,4), Consume25 decimal(18,4), EndAmount25 decimal(18,4),
    Supply26 decimal(18,4), Consume26 decimal(18,4), EndAmount26 decimal(18,4),
    Supply27 decimal(18,4), Consume27 decimal(18,4), EndAmount27 decimal(18,4),
    Supply28 decimal(18,4), Consume28 decimal(18,4), EndAmount28 decimal(18,4),
    Supply29 decimal(18,4), Consume29 decimal(18,4), EndAmount29 decimal(18,4),
    Supply30 decimal(18,4), Consume30 decimal(18,4), EndAmount30 decimal(18,4),
    Supply31 decimal(18,4), Consume31 decimal(18,4), EndAmount31 decimal(18,4),
    Primary Key([Year], [Month], CardNo, BusiNo));

-- Call records per business type (pbBusiType.BillDetailTableName); PaidIn is in fen.
Create Table crBillDetailNew(
    CardNo int, TelCode text Collate NoCase, BeginTime datetime, EndTime datetime, PaidIn int, BusiNo int);
Create Table crBillDetail200(
    CardNo int, TelCode text Collate NoCase, BeginTime datetime, EndTime datetime, PaidIn int, BusiNo int);

-- Rows the program needs to start: the current ledger date (the day the database is made) and the company name of
-- the reports; the user the settings sign in.
Insert Into pbSystemParam(ParamName, ParamValue) Values('CR_Period', datetime(date('now', 'localtime')));
Insert Into pbSystemParam(ParamName, ParamValue) Values('CompanyName', '公司名称');
Insert Into pbSysUsers(UserNo, UserID, UserName, UserGroup, EmpNo, PartType, IsRelativeToEmp)
    Values(1, 'admin', '系统管理员', 1, 0, 0, 0);
-- The rights of admin: every right (the bits of User.Enum_UserRight, 255) on every function of the module, reaching
-- all records (RightApply 0 = Enum_UserRightApply.All); TypeNo -1 = the function as a whole.
Insert Into pbUserRight(UserNo, FunctionName, TypeNo, UserRight, RightApply)
    Select 1, FunctionName, -1, 255, 0 From (
        Select 'M_PrepayCardSupply' As FunctionName Union All Select 'M_PrepayCardToSupply'
        Union All Select 'M_PrepayCardToSupply2' Union All Select 'M_PrepayCardTransfer'
        Union All Select 'M_DailySumForOrderReport' Union All Select 'M_DailySumForOrderReportC200'
        Union All Select 'M_MonthlySumForTelSalesReport' Union All Select 'M_PrepayCardDCSReport'
        Union All Select 'M_PrepayCardIllegalConsumeReport' Union All Select 'M_PrepayCardSCESchedule'
        Union All Select 'M_PrepayCardImportData' Union All Select 'M_PrepayCardImportData200');
