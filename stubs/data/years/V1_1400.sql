-- Every voucher sent.
ALTER TABLE [1115] ADD COLUMN SaidServer Text(50);
ALTER TABLE [1115] ADD COLUMN SyncLastDate datetime;
INSERT INTO [1115] (SAID2, Sharh, Date2, FieldN4, SaidServer, SyncLastDate) VALUES (1, 'دریافت عوارض', '14000210', 0, '501', '2021-06-01'), (2, 'خرید مصالح', '14000512', 0, '502', '2021-08-10');
INSERT INTO [12] (SAID2, GOID, HESABID, THESABID, Sharh, DARBed, PARBes) VALUES
 (1, '4', 41205, 4120001, 'بانک ملی', 750000, 0),
 (1, '6', 512345, 71000003, 'درآمد عوارض', 0, 750000),
 (2, '7', 7101234, NULL, 'مصالح', 2400000, 0),
 (2, '4', 41205, 4120001, 'بانک ملی', 0, 2400000);
