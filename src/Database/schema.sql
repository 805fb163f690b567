-- LabPrintNet 資料表 (SQL Server 與 SQLite 皆可讀)。日期欄 SubpoenaDate 為 yyyyMMdd 數字；布林欄為 -1 (真) / 0 (假)。

-- 客戶與送貨地點
CREATE TABLE EL12 (EL120 VARCHAR(20) NOT NULL PRIMARY KEY, EL121 VARCHAR(20), EL1212 INT);
CREATE TABLE EL12B (EL12B0 VARCHAR(20) NOT NULL, DeliveryName NVARCHAR(100) NOT NULL, el12b2 NVARCHAR(50), el12b3 VARCHAR(30), el12b5 NVARCHAR(200), PRIMARY KEY (EL12B0, DeliveryName));

-- 部門與員工
CREATE TABLE EL17 (EL170 VARCHAR(20) NOT NULL PRIMARY KEY, EL171 VARCHAR(20));
CREATE TABLE EL17A (EL17A0 VARCHAR(20) NOT NULL, EL17A2 NVARCHAR(50) NOT NULL, EL17A13 VARCHAR(20), PRIMARY KEY (EL17A0, EL17A2));

-- 會計科目
CREATE TABLE D001_AccountingSubject (AccountCode VARCHAR(20) NOT NULL PRIMARY KEY, AccountTitle NVARCHAR(50), LendingType INT, ControlSubject INT, SubjectType INT);

-- 會計傳票
CREATE TABLE D004_Subpoena_Main (SubpoenaNo VARCHAR(20) NOT NULL PRIMARY KEY, SubpoenaDate INT, SubpoenaType NVARCHAR(20), AccNo VARCHAR(20), AccountandUser NVARCHAR(50), Explain NVARCHAR(200), InsAndOutAcc INT, ApproveFlag INT DEFAULT 0, SubpoenaCondition NVARCHAR(20), CreateUser NVARCHAR(50), CreateDate DATETIME, ModifyUser NVARCHAR(50), ModifyDate DATETIME);
CREATE TABLE D004_Subpoena_Details (ItemNo INT NOT NULL, SubjectCode VARCHAR(20), SubjectName NVARCHAR(50), Borrow NVARCHAR(2), Amount FLOAT, Explain NVARCHAR(200), SubpoenaNo VARCHAR(20) NOT NULL, PRIMARY KEY (SubpoenaNo, ItemNo));

-- 年度結轉：已結轉的年度，與各科目各方結轉到下一年度的金額
CREATE TABLE D005_YearClosing (ClosingYear INT NOT NULL, AccountCode VARCHAR(20) NOT NULL, Borrow NVARCHAR(2) NOT NULL, Amount FLOAT, PRIMARY KEY (ClosingYear, AccountCode, Borrow));

-- 進貨 (PurchaseControlDate 為 yyyyMMdd 數字) 與其明細
CREATE TABLE D010_PurchaseManagement_Main (PurchaseNo VARCHAR(20) NOT NULL PRIMARY KEY, PurchaseCondition NVARCHAR(20), PurchaseControlDate INT, PurchaseType NVARCHAR(20), FactoryName NVARCHAR(100), PayingUpMonth VARCHAR(10), TaxRate FLOAT, Explain NVARCHAR(200), InvoiceCondition NVARCHAR(20), InvoiceNo VARCHAR(20), TaxCategory NVARCHAR(20), InvoiceAmount FLOAT, TaxAmount FLOAT, InvoiceGrandTotal FLOAT, CreateUser NVARCHAR(50), CreateDate DATETIME, ModifyUser NVARCHAR(50), ModifyDate DATETIME);
CREATE TABLE D010_PurchaseManagement_Details (PurchaseNo VARCHAR(20) NOT NULL, ItemNo INT NOT NULL, ProductNo VARCHAR(20), ProductName NVARCHAR(100), Quantity FLOAT, UnitPrice FLOAT, Amount FLOAT, PRIMARY KEY (PurchaseNo, ItemNo));

-- 產品基本資料 (PhotoPath 為照片檔路徑)
CREATE TABLE D011_Product (ProductNo VARCHAR(20) NOT NULL PRIMARY KEY, ProductName NVARCHAR(100), Specification NVARCHAR(100), Unit NVARCHAR(10), Remark NVARCHAR(200), PhotoPath NVARCHAR(260), CreateUser NVARCHAR(50), CreateDate DATETIME, ModifyUser NVARCHAR(50), ModifyDate DATETIME);

-- 刀模 (PhotoPath 為照片檔路徑，TmSize 尺寸，TmMaterial 材質)
CREATE TABLE D012_TmManager (TmNo VARCHAR(20) NOT NULL PRIMARY KEY, TmStyle NVARCHAR(50), ProductNo VARCHAR(20), ProductName NVARCHAR(100), FactoryName NVARCHAR(100), StoragePlace NVARCHAR(50), Remark NVARCHAR(200), PhotoPath NVARCHAR(260), TmSize NVARCHAR(50), TmMaterial NVARCHAR(50), CreateUser NVARCHAR(50), CreateDate DATETIME, ModifyUser NVARCHAR(50), ModifyDate DATETIME);

-- 使用者權限與留言
CREATE TABLE A000_UserAdmission (UserName NVARCHAR(50) NOT NULL, ProgramName NVARCHAR(50) NOT NULL, iAddNew INT, iWrite INT, iDelete INT, iPrint INT, PRIMARY KEY (UserName, ProgramName));
CREATE TABLE A002_Message (Sender NVARCHAR(50), SendTime DATETIME, Message NVARCHAR(500));
