CREATE TABLE expendature_records (sr_no INTEGER PRIMARY KEY AUTOINCREMENT, year_expendature INTEGER, month_expedature TEXT, rup CURRENCY);
CREATE TABLE fee_records (year_fee INTEGER, month_fee TEXT, rup_pay CURRENCY);
