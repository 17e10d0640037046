-- Budget coding out of date.
UPDATE T_up SET Updated = 3;
INSERT INTO [1115] (SAID2, Sharh, Date2, FieldN4) VALUES (1, 'خرید تجهیزات', '14010415', 0);
INSERT INTO [12] (SAID2, GOID, HESABID, THESABID, Sharh, DARBed, PARBes, noteErorrB) VALUES
 (1, '7', 7101234, NULL, 'تجهیزات', 800000, 0, 'کد بودجه نامعتبر'),
 (1, '4', 41205, 4120001, 'بانک ملی', 0, 800000, NULL);
