-- One voucher of three sent; voucher 2's six-digit date has year 00.
ALTER TABLE [1115] ADD COLUMN SaidServer Text(50);
ALTER TABLE [1115] ADD COLUMN SyncLastDate datetime;
INSERT INTO [1115] (SAID2, Sharh, Date2, FieldN4, SaidServer, SyncLastDate) VALUES (1, 'کمک دولت', '14000105', 0, '610', '2021-04-01'), (2, 'خرید سوخت', '000110', 0, NULL, NULL), (3, 'تعمیرات', '14000320', 0, NULL, NULL);
INSERT INTO [12] (SAID2, GOID, HESABID, THESABID, Sharh, DARBed, PARBes) VALUES
 (1, '4', 41205, 4120001, 'بانک ملی', 9000000, 0),
 (1, '5', 512345, 51230002, 'کمک دولت', 0, 9000000),
 (2, '7', 7304567, NULL, 'سوخت', 320000, 0),
 (2, '4', 41205, 4120001, 'بانک ملی', 0, 320000),
 (3, '7', 7101234, NULL, 'تعمیرات', 1500000, 0),
 (3, '4', 41205, 4120001, 'بانک ملی', 0, 1500000);
