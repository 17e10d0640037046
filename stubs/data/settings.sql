-- Sample settings database of the accounting program (Data/DataLSetting.NORTALIX): villages and their fiscal years.
CREATE TABLE T_yCompanyName (COMPANYID INTEGER, Name TEXT, NameLa TEXT, FieldT1 TEXT, email TEXT);
CREATE TABLE T_YearMony (COMPANYID INTEGER, Years INTEGER, Adress TEXT, Flag2 INTEGER);
INSERT INTO T_yCompanyName VALUES
 (1, 'شهرستان البرز', 'دهیاری آبادی', '14001', 'بخش مرکزی'),
 (2, 'شهرستان البرز', 'دهیاری باغستان', '14002', 'بخش مرکزی'),
 (3, 'شهرستان طالقان', 'دهیاری چشمه', '14003', 'بخش بالا');
INSERT INTO T_YearMony VALUES
 (1, 1399, '\Data\V1_1399.NORTALIX', 0),
 (1, 1400, '\Data\V1_1400.NORTALIX', 0),
 (2, 1400, '\Data\V2_1400.NORTALIX', 0),
 (3, 1401, '\Data\V3_1401.NORTALIX', 0),
 (3, 1398, '\Data\V3_1398.NORTALIX', 1);
