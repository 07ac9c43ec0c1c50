-- Sample data for trying the jobs (README, 'Example'): load it into the database file after the first start made it.
-- Ledger date 2026-12-03; business 1 (CMS) cards C1001, C1002 in use and C1003 unused; business 3 (200) card D2001.
Update pbSystemParam Set ParamValue = '2026-12-03 00:00:00' Where ParamName = 'CR_Period';
Insert Into crPrepayCard Values(1, 'C1001', '1111', 1, 1, 1, 1);
Insert Into crPrepayCard Values(2, 'C1002', '2222', 1, 1, 1, 1);
Insert Into crPrepayCard Values(3, 'C1003', '3333', 0, 1, 1, 1);
Insert Into crPrepayCard Values(4, 'D2001', '4444', 1, 3, 1, 1);
Insert Into crOrder Values(1, 'O001', '2026-11-20 00:00:00', 2, 'K001', '客户甲', 1, 1, 2, 3);
Insert Into crOrder Values(2, 'O002', '2026-12-01 00:00:00', 2, 'K002', '客户乙', 1, 1, 2, 3);
Insert Into crOrder Values(3, 'O003', '2026-11-25 00:00:00', 2, 'K003', '客户丙', 3, 1, 2, 3);
Insert Into crOrderTelCode(OrderNo, EntryNo, TelCode, CardNo, CardID) Values(1, 1, '13800000001', 1, 'C1001');
Insert Into crOrderTelCode(OrderNo, EntryNo, TelCode, CardNo, CardID) Values(1, 2, '13800000002', 1, 'C1001');
Insert Into crOrderTelCode(OrderNo, EntryNo, TelCode, CardNo, CardID) Values(2, 1, '13900000001', 2, 'C1002');
Insert Into crOrderTelCode(OrderNo, EntryNo, TelCode, CardNo, CardID) Values(3, 1, '13700000001', 4, 'D2001');
-- Calls (PaidIn in fen); the last one of C1001 comes from a number that no order lists.
Insert Into crBillDetailNew Values(1, '13800000001', '2026-12-01 09:00:00', '2026-12-01 09:30:00', 1500, 1);
Insert Into crBillDetailNew Values(1, '13800000002', '2026-12-01 14:00:00', '2026-12-01 14:20:00', 1000, 1);
Insert Into crBillDetailNew Values(1, '13800000001', '2026-12-02 10:00:00', '2026-12-02 10:40:00', 1850, 1);
Insert Into crBillDetailNew Values(2, '13900000001', '2026-12-01 11:00:00', '2026-12-01 12:00:00', 4500, 1);
Insert Into crBillDetailNew Values(2, '13900000001', '2026-12-02 08:00:00', '2026-12-02 09:00:00', 3800, 1);
Insert Into crBillDetailNew Values(1, '13600000000', '2026-12-02 20:00:00', '2026-12-02 20:05:00', 300, 1);
Insert Into crBillDetail200 Values(4, '13700000001', '2026-12-01 10:00:00', '2026-12-01 10:10:00', 1200, 3);
-- The December ledger: month-start balance, last month's daily average, and days 1-2.
Insert Into crDailyExpenditure([Year], [Month], CardNo, PrepayCardNo, BusiNo, BeginAmount, BeginAvgAmount,
    Consume1, EndAmount1, Consume2, EndAmount2) Values(2026, 12, 1, 'C1001', 1, 200, 20, 25, 175, 18.5, 156.5);
Insert Into crDailyExpenditure([Year], [Month], CardNo, PrepayCardNo, BusiNo, BeginAmount, BeginAvgAmount,
    Consume1, EndAmount1, Consume2, EndAmount2) Values(2026, 12, 2, 'C1002', 1, 100, 40, 45, 55, 38, 17);
Insert Into crDailyExpenditure([Year], [Month], CardNo, PrepayCardNo, BusiNo, BeginAmount, BeginAvgAmount,
    Consume1, EndAmount1) Values(2026, 12, 4, 'D2001', 3, 300, 10, 12, 288);
