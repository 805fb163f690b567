-- 起始資料：會計科目表 (控制科目與明細科目，借方 -1、貸方 0) 與設定中使用者的全部權限。
INSERT INTO D001_AccountingSubject VALUES ('1', '資產', -1, -1, 1);
INSERT INTO D001_AccountingSubject VALUES ('1101', '現金', -1, 0, 1);
INSERT INTO D001_AccountingSubject VALUES ('1102', '銀行存款', -1, 0, 1);
INSERT INTO D001_AccountingSubject VALUES ('2', '負債', 0, -1, 1);
INSERT INTO D001_AccountingSubject VALUES ('2101', '應付帳款', 0, 0, 1);
INSERT INTO D001_AccountingSubject VALUES ('3', '權益', 0, -1, 1);
INSERT INTO D001_AccountingSubject VALUES ('3101', '股本', 0, 0, 1);
INSERT INTO D001_AccountingSubject VALUES ('4', '營業收入', 0, -1, 0);
INSERT INTO D001_AccountingSubject VALUES ('4101', '銷貨收入', 0, 0, 0);
INSERT INTO D001_AccountingSubject VALUES ('4102', '銷貨退回', -1, 0, 0);
INSERT INTO D001_AccountingSubject VALUES ('5', '營業成本', -1, -1, 0);
INSERT INTO D001_AccountingSubject VALUES ('5101', '銷貨成本', -1, 0, 0);
INSERT INTO D001_AccountingSubject VALUES ('6', '營業費用', -1, -1, 0);
INSERT INTO D001_AccountingSubject VALUES ('6101', '薪資支出', -1, 0, 0);
INSERT INTO D001_AccountingSubject VALUES ('6102', '租金支出', -1, 0, 0);
INSERT INTO D001_AccountingSubject VALUES ('7', '營業外收支', 0, -1, 0);
INSERT INTO D001_AccountingSubject VALUES ('7101', '利息收入', 0, 0, 0);
INSERT INTO D001_AccountingSubject VALUES ('7201', '利息費用', -1, 0, 0);
INSERT INTO D001_AccountingSubject VALUES ('8', '所得稅', -1, -1, 0);
INSERT INTO D001_AccountingSubject VALUES ('8101', '所得稅費用', -1, 0, 0);

INSERT INTO A000_UserAdmission VALUES ('admin', '會計傳票', -1, -1, -1, -1);
