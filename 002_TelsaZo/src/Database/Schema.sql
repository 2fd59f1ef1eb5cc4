-- TelsaZo database: the tables the program reads and writes, and the rows that must exist before its
-- screens work. DBConn.EnsureDatabase runs this script, statement by statement, when the database file
-- is missing. Statements end with ";" at the end of a line; lines starting with "--" are skipped.
-- Column order matters where the code inserts without a column list (Options, BinaryOptions,
-- ProductAttributes) and where it copies a table with "Insert Into T Select * From U" (ChartOfAccounts and
-- LinkedAccounts from their templates, ProductsManager, Companies and Categories from *_Medicines).
-- Text compares without regard to case (COLLATE NOCASE), as SQL Server Compact does.

-- Settings -------------------------------------------------------------------------------------------
CREATE TABLE Options (Name NVARCHAR(100) COLLATE NOCASE PRIMARY KEY, Value NVARCHAR(255) COLLATE NOCASE);
CREATE TABLE BinaryOptions (Name NVARCHAR(100) COLLATE NOCASE PRIMARY KEY, Value IMAGE);
CREATE TABLE Currency (Code NVARCHAR(10) COLLATE NOCASE, Name NVARCHAR(100) COLLATE NOCASE);
CREATE TABLE CompaniesManager (Code INT PRIMARY KEY, Name NVARCHAR(100) COLLATE NOCASE);
CREATE TABLE LocationsManager (Code INT PRIMARY KEY, Name NVARCHAR(100) COLLATE NOCASE, IsActive INT);

-- Lookups --------------------------------------------------------------------------------------------
CREATE TABLE Countries (Code INT PRIMARY KEY, Country NVARCHAR(100) COLLATE NOCASE UNIQUE);
CREATE TABLE Terms (Code INT PRIMARY KEY, Description NVARCHAR(100) COLLATE NOCASE);
CREATE TABLE Companies (Name NVARCHAR(100) COLLATE NOCASE PRIMARY KEY);
CREATE TABLE Categories (Name NVARCHAR(100) COLLATE NOCASE PRIMARY KEY);
CREATE TABLE Units (Name NVARCHAR(100) COLLATE NOCASE PRIMARY KEY);
CREATE TABLE Companies_Medicines (Name NVARCHAR(100) COLLATE NOCASE PRIMARY KEY);
CREATE TABLE Categories_Medicines (Name NVARCHAR(100) COLLATE NOCASE PRIMARY KEY);
CREATE TABLE ItemAttributes (Name NVARCHAR(100) COLLATE NOCASE, Value NVARCHAR(100) COLLATE NOCASE, ListBox NVARCHAR(20) COLLATE NOCASE);
CREATE TABLE ServicesCatigory (ServicesCatigories NVARCHAR(100) COLLATE NOCASE PRIMARY KEY);

-- Accounts -------------------------------------------------------------------------------------------
-- AccountCode is a dash path: roots have 3 characters ("100"), each level adds "-" and 3 digits; level 3
-- is the last (leaf) level.
CREATE TABLE ChartOfAccounts (AccountCode NVARCHAR(50) COLLATE NOCASE, Name NVARCHAR(100) COLLATE NOCASE, AccountType NVARCHAR(20) COLLATE NOCASE, ParentAccountCode NVARCHAR(50) COLLATE NOCASE, DepthLevel INT, LeafNode INT, Description NVARCHAR(255) COLLATE NOCASE, OpeningBalance FLOAT, ClosingBalance FLOAT, DebitorOrCreditor NVARCHAR(10) COLLATE NOCASE, CompanyCode INT, IsSystemAccount INT DEFAULT 0, PRIMARY KEY (AccountCode, CompanyCode));
CREATE TABLE ChartOfAccounts_JellyERP (AccountCode NVARCHAR(50) COLLATE NOCASE, Name NVARCHAR(100) COLLATE NOCASE, AccountType NVARCHAR(20) COLLATE NOCASE, ParentAccountCode NVARCHAR(50) COLLATE NOCASE, DepthLevel INT, LeafNode INT, Description NVARCHAR(255) COLLATE NOCASE, OpeningBalance FLOAT, ClosingBalance FLOAT, DebitorOrCreditor NVARCHAR(10) COLLATE NOCASE, CompanyCode INT, IsSystemAccount INT DEFAULT 0, PRIMARY KEY (AccountCode, CompanyCode));
CREATE TABLE ChartOfAccounts_Retaila (AccountCode NVARCHAR(50) COLLATE NOCASE, Name NVARCHAR(100) COLLATE NOCASE, AccountType NVARCHAR(20) COLLATE NOCASE, ParentAccountCode NVARCHAR(50) COLLATE NOCASE, DepthLevel INT, LeafNode INT, Description NVARCHAR(255) COLLATE NOCASE, OpeningBalance FLOAT, ClosingBalance FLOAT, DebitorOrCreditor NVARCHAR(10) COLLATE NOCASE, CompanyCode INT, IsSystemAccount INT DEFAULT 0, PRIMARY KEY (AccountCode, CompanyCode));
CREATE TABLE LinkedAccounts (ID INT, NameAccountToLink NVARCHAR(100) COLLATE NOCASE, CodeLinkedAccount NVARCHAR(50) COLLATE NOCASE, CompanyCode INT, PRIMARY KEY (ID, CompanyCode));
CREATE TABLE LinkedAccounts_JellyERP (ID INT, NameAccountToLink NVARCHAR(100) COLLATE NOCASE, CodeLinkedAccount NVARCHAR(50) COLLATE NOCASE, CompanyCode INT, PRIMARY KEY (ID, CompanyCode));
CREATE TABLE LinkedAccounts_Retaila (ID INT, NameAccountToLink NVARCHAR(100) COLLATE NOCASE, CodeLinkedAccount NVARCHAR(50) COLLATE NOCASE, CompanyCode INT, PRIMARY KEY (ID, CompanyCode));
-- One row per posting; the lines of one voucher share JournalID and are numbered by LineNo.
CREATE TABLE Journal (JournalID INT, LineNo INT, JournalDate DATETIME, Source NVARCHAR(50) COLLATE NOCASE, SourceID INT, AccountCode NVARCHAR(50) COLLATE NOCASE, SubLedgerCode INT, ProductCode INT, Quantity FLOAT, Reference1 INT, Reference2 INT, Reference3 INT, Reference4 INT, Narration NVARCHAR(255) COLLATE NOCASE, Debit FLOAT, Credit FLOAT, OpeningBalance FLOAT, ClosingBalance FLOAT, CompanyCode INT, Attributes NVARCHAR(255) COLLATE NOCASE, PRIMARY KEY (JournalID, LineNo, CompanyCode));
-- The cash book of the employee pay, receive and salary buttons.
CREATE TABLE Accounts (AccountName NVARCHAR(50) COLLATE NOCASE PRIMARY KEY, AccountValue FLOAT);
CREATE TABLE Transactions (TransactionID INT, TransactionDate DATETIME, AccountName NVARCHAR(50) COLLATE NOCASE, Source NVARCHAR(50) COLLATE NOCASE, SourceID INT, Description NVARCHAR(255) COLLATE NOCASE, Credit FLOAT, Debit FLOAT);

-- Parties --------------------------------------------------------------------------------------------
CREATE TABLE Customers (Code INT PRIMARY KEY, Name NVARCHAR(100) COLLATE NOCASE, TermsCode INT, ReceivableAccountCode NVARCHAR(50) COLLATE NOCASE, VehicleNo NVARCHAR(50) COLLATE NOCASE, IsActive INT DEFAULT 1, Balance FLOAT DEFAULT 0);
CREATE TABLE Suppliers (Code INT PRIMARY KEY, Name NVARCHAR(100) COLLATE NOCASE, TermsCode INT, PayableAccountCode NVARCHAR(50) COLLATE NOCASE, IsActive INT DEFAULT 1, Balance FLOAT DEFAULT 0);
CREATE TABLE EmployeeManager (EmployeeCode INT PRIMARY KEY, Name NVARCHAR(100) COLLATE NOCASE UNIQUE, Login NVARCHAR(50) COLLATE NOCASE, Password NVARCHAR(50), Role NVARCHAR(20) COLLATE NOCASE, Telephone NVARCHAR(50) COLLATE NOCASE, Mobile NVARCHAR(50) COLLATE NOCASE, Email NVARCHAR(100) COLLATE NOCASE, Address NVARCHAR(255) COLLATE NOCASE, City NVARCHAR(50) COLLATE NOCASE, Country NVARCHAR(100) COLLATE NOCASE, Salary FLOAT, Allowances FLOAT, Balance FLOAT, IsActive INT, EntryDate DATETIME, PayableAccountCode NVARCHAR(50) COLLATE NOCASE);

-- Products and stock ---------------------------------------------------------------------------------
CREATE TABLE ProductsManager (Code INT PRIMARY KEY, Name NVARCHAR(100) COLLATE NOCASE, Company NVARCHAR(100) COLLATE NOCASE, Category NVARCHAR(100) COLLATE NOCASE, PackQuantity NVARCHAR(20) COLLATE NOCASE, CurrentStockLoose FLOAT, CurrentValue FLOAT, LastPurchasePriceLoose FLOAT, LastPurchasePricePack FLOAT, LastSalePriceLoose FLOAT, LastSalePricePack FLOAT, Description NVARCHAR(255) COLLATE NOCASE, Specification NVARCHAR(255) COLLATE NOCASE, IsActive INT, EntryDate DATETIME, MinimumStockLevelPack FLOAT, Expires INT, Barcode NVARCHAR(50) COLLATE NOCASE, Unit NVARCHAR(50) COLLATE NOCASE, CompanyCode INT, InventoryAccountCode NVARCHAR(50) COLLATE NOCASE, COGSAccountCode NVARCHAR(50) COLLATE NOCASE, IncomeAccountCode NVARCHAR(50) COLLATE NOCASE, Bonus FLOAT, Discount FLOAT, IsService INT, DiscountRs FLOAT, UNIQUE (Name, CompanyCode));
CREATE TABLE ProductsManager_Medicines (Code INT PRIMARY KEY, Name NVARCHAR(100) COLLATE NOCASE, Company NVARCHAR(100) COLLATE NOCASE, Category NVARCHAR(100) COLLATE NOCASE, PackQuantity NVARCHAR(20) COLLATE NOCASE, CurrentStockLoose FLOAT, CurrentValue FLOAT, LastPurchasePriceLoose FLOAT, LastPurchasePricePack FLOAT, LastSalePriceLoose FLOAT, LastSalePricePack FLOAT, Description NVARCHAR(255) COLLATE NOCASE, Specification NVARCHAR(255) COLLATE NOCASE, IsActive INT, EntryDate DATETIME, MinimumStockLevelPack FLOAT, Expires INT, Barcode NVARCHAR(50) COLLATE NOCASE, Unit NVARCHAR(50) COLLATE NOCASE, CompanyCode INT, InventoryAccountCode NVARCHAR(50) COLLATE NOCASE, COGSAccountCode NVARCHAR(50) COLLATE NOCASE, IncomeAccountCode NVARCHAR(50) COLLATE NOCASE, Bonus FLOAT, Discount FLOAT, IsService INT, DiscountRs FLOAT, UNIQUE (Name, CompanyCode));
CREATE TABLE ProductAttributes (ProductCode INT, AttributeName NVARCHAR(100) COLLATE NOCASE, Value NVARCHAR(100) COLLATE NOCASE, Lookupedit NVARCHAR(50) COLLATE NOCASE);
CREATE TABLE ItemAttributesCurrentStock (ProductCode INT, Attributes NVARCHAR(255) COLLATE NOCASE, Stock FLOAT, Value FLOAT, InventoryAccountCode NVARCHAR(50) COLLATE NOCASE, COGSAccountCode NVARCHAR(50) COLLATE NOCASE, IncomeAccountCode NVARCHAR(50) COLLATE NOCASE, PRIMARY KEY (ProductCode, Attributes));
CREATE TABLE ItemAttributesStockDetail (ProductCode INT, RowID INT, Attributes NVARCHAR(255) COLLATE NOCASE, SourceID INT, Source NVARCHAR(50) COLLATE NOCASE);
CREATE TABLE StockByLocation (LocationCode INT, ProductCode INT, Attributes NVARCHAR(255) COLLATE NOCASE, Stock FLOAT, Value FLOAT, PRIMARY KEY (LocationCode, ProductCode, Attributes));
CREATE TABLE StockTransfers (ID INT, RowID INT, TransferDate DATETIME, Source NVARCHAR(50) COLLATE NOCASE, LocationCode INT, ProductCode INT, Attributes NVARCHAR(255) COLLATE NOCASE, Quantity FLOAT, UserName NVARCHAR(100) COLLATE NOCASE);
CREATE TABLE InventoryLedger (LedgerDate DATETIME, ProductCode INT, ReferenceNo INT, Source NVARCHAR(50) COLLATE NOCASE, OpeningStock FLOAT, ClosingStock FLOAT, OpeningValue FLOAT, ClosingValue FLOAT, CompanyCode INT, OpeningBonus FLOAT, ClosingBonus FLOAT, Attributes NVARCHAR(255) COLLATE NOCASE);
CREATE TABLE ExpiryManager (ProductCode INT, BatchNo NVARCHAR(50) COLLATE NOCASE, Quantity FLOAT, ExpiryDate DATETIME, Bonus FLOAT, CompanyCode INT, PRIMARY KEY (ProductCode, BatchNo));

-- Purchases and returns ------------------------------------------------------------------------------
CREATE TABLE PurchasesOrder (POID INT PRIMARY KEY, PurchaseDate DATETIME, SupplierCode INT, SupplierInvoiceNo NVARCHAR(50) COLLATE NOCASE, SubTotal FLOAT, Freight FLOAT, Discount FLOAT, TotalAmount FLOAT, AppliedAmount FLOAT, CompanyCode INT, UserName NVARCHAR(100) COLLATE NOCASE, Converted INT);
CREATE TABLE PurchasesOrderDetail (POID INT, RowID INT, ProductCode INT, Quantity FLOAT, RetailPrice FLOAT, TradePrice FLOAT, FixedDiscount FLOAT, ExtraDiscount FLOAT, Amount FLOAT, Type NVARCHAR(10) COLLATE NOCASE, BatchNo NVARCHAR(50) COLLATE NOCASE, ExpiryDate DATETIME, CompanyCode INT, Bonus FLOAT, PRIMARY KEY (POID, RowID));
CREATE TABLE PurchaseBill (POID INT PRIMARY KEY, PurchaseDate DATETIME, SupplierCode INT, SupplierInvoiceNo NVARCHAR(50) COLLATE NOCASE, SubTotal FLOAT, Freight FLOAT, Discount FLOAT, TotalAmount FLOAT, AppliedAmount FLOAT, CompanyCode INT, UserName NVARCHAR(100) COLLATE NOCASE);
CREATE TABLE PurchaseBillDetail (POID INT, RowID INT, ProductCode INT, Quantity FLOAT, RetailPrice FLOAT, TradePrice FLOAT, FixedDiscount FLOAT, ExtraDiscount FLOAT, Amount FLOAT, Type NVARCHAR(10) COLLATE NOCASE, BatchNo NVARCHAR(50) COLLATE NOCASE, ExpiryDate DATETIME, CompanyCode INT, Bonus FLOAT, PRIMARY KEY (POID, RowID));
CREATE TABLE SaleReturn (SaleID INT PRIMARY KEY, SubTotal FLOAT, Discount FLOAT, TotalAmount FLOAT, PaidAmount FLOAT, SaleDate DATETIME, CustomerCode INT, CompanyCode INT, UserName NVARCHAR(100) COLLATE NOCASE);
CREATE TABLE SaleReturnDetail (SaleID INT, RowID INT, ProductCode INT, Type NVARCHAR(10) COLLATE NOCASE, RetailPrice FLOAT, Quantity FLOAT, Discount FLOAT, Amount FLOAT, CostAmount FLOAT, Profit FLOAT, BatchNo NVARCHAR(50) COLLATE NOCASE, CompanyCode INT, Bonus FLOAT, PRIMARY KEY (SaleID, RowID));
-- Read by PurchaseBill.KeysAndColumns as Retaila.dbo.tempBills (bills handed over by another program).
CREATE TABLE tempBills (barcode NVARCHAR(50) COLLATE NOCASE, code INT, name NVARCHAR(100) COLLATE NOCASE, quantity FLOAT, Purchaseprice FLOAT, LastSalePriceLoose FLOAT, profit FLOAT, LineTotal FLOAT);

-- Salesman stock -------------------------------------------------------------------------------------
CREATE TABLE IssueStock (IssueCode INT, SalesManCode INT, ProductCode INT, Quantity FLOAT, IssueDate DATETIME, UserName NVARCHAR(100) COLLATE NOCASE, PRIMARY KEY (IssueCode, ProductCode));
CREATE TABLE RecieveStock (RecieveCode INT, SalesManCode INT, ProductCode INT, Quantity FLOAT, RecieveDate DATETIME, UserName NVARCHAR(100) COLLATE NOCASE, PRIMARY KEY (RecieveCode, ProductCode));
-- Stock held by each salesman: issues add to it, receipts take from it.
CREATE TABLE StockBySaleMan (SalesManCode INT, ProductCode INT, Quantity FLOAT, PRIMARY KEY (SalesManCode, ProductCode));

-- Manufacturing --------------------------------------------------------------------------------------
CREATE TABLE BillOfMaterial_Master (BillID INT PRIMARY KEY, BillDate DATETIME, LocationCode INT, Remarks NVARCHAR(255) COLLATE NOCASE, CompanyCode INT, UserName NVARCHAR(100) COLLATE NOCASE);
CREATE TABLE BillOfMaterial_Input (BillID INT, RowID INT, ProductCode INT, Attributes NVARCHAR(255) COLLATE NOCASE, Quantity FLOAT, Unit NVARCHAR(50) COLLATE NOCASE, UnitCost FLOAT, Amount FLOAT, InventoryCreditAccount NVARCHAR(50) COLLATE NOCASE, PRIMARY KEY (BillID, RowID));
CREATE TABLE BillOfMaterial_Output (BillID INT, RowID INT, ProductCode INT, Attributes NVARCHAR(255) COLLATE NOCASE, Quantity FLOAT, Unit NVARCHAR(50) COLLATE NOCASE, SalePrice FLOAT, Amount FLOAT, InventoryDebitAccount NVARCHAR(50) COLLATE NOCASE, ExpiryDate DATETIME, Bonus FLOAT, PRIMARY KEY (BillID, RowID));

-- Clinic ---------------------------------------------------------------------------------------------
CREATE TABLE HospitalInfo (ID INT PRIMARY KEY, Name NVARCHAR(100) COLLATE NOCASE, Address NVARCHAR(255) COLLATE NOCASE, Phone NVARCHAR(50) COLLATE NOCASE, IsActive INT DEFAULT 1);
CREATE TABLE Patients (MRN INT PRIMARY KEY, Name NVARCHAR(100) COLLATE NOCASE, Age INT, AgeUnit NVARCHAR(10) COLLATE NOCASE, Sex NVARCHAR(10) COLLATE NOCASE, Phone NVARCHAR(50) COLLATE NOCASE, IsActive INT DEFAULT 1);
CREATE TABLE Staff (StaffID INT PRIMARY KEY, Name NVARCHAR(100) COLLATE NOCASE, Phone NVARCHAR(50) COLLATE NOCASE, IsActive INT DEFAULT 1);
CREATE TABLE Tokens (VisitID INT PRIMARY KEY, TokenNumber INT, TokenTimeStamp DATETIME, MRN INT, DoctorID INT, DoctorFee FLOAT, IsActive INT DEFAULT 1);

-- Rows that must exist -------------------------------------------------------------------------------
INSERT INTO Options VALUES ('ExpiryDays', '0');
INSERT INTO Options VALUES ('BusinessTitle', '');
INSERT INTO Options VALUES ('AddressLine1', '');
INSERT INTO Options VALUES ('AddressLine2', '');
INSERT INTO Options VALUES ('LicenseNo', '');
INSERT INTO Options VALUES ('Discount', '');
INSERT INTO Options VALUES ('Terms', '');
INSERT INTO Options VALUES ('BusinessCategory', 'General Store');
INSERT INTO Options VALUES ('AttributesCategory', 'Global Attributes');
INSERT INTO Options VALUES ('LoginScreen', '0');
INSERT INTO Options VALUES ('DiscountDisableOnNewSale', '0');
INSERT INTO Options VALUES ('TutorialShow', '1');
INSERT INTO Options VALUES ('ProductCodeField', '1');
INSERT INTO Options VALUES ('BarcodeField', '1');
INSERT INTO Options VALUES ('AlertsShow', '1');
INSERT INTO Options VALUES ('LeftMargin', '0');
INSERT INTO Options VALUES ('TopMargin', '0');
INSERT INTO Options VALUES ('StickerHight', '81.5');
INSERT INTO Options VALUES ('StickerWidth', '0');
INSERT INTO Options VALUES ('ThermalPageWidth', '2.5');
INSERT INTO Options VALUES ('InvoicePageSize', '2.5');
INSERT INTO Options VALUES ('InvoicePageType', 'Thermal');
INSERT INTO Options VALUES ('StickerSize', 'StickerThermal');
INSERT INTO Options VALUES ('SaleReturnDeductionPercentage', '0');
INSERT INTO Options VALUES ('Salestax', '0');
INSERT INTO Options VALUES ('AutomaticPartyLedgers', '1');
INSERT INTO Options VALUES ('AutomaticBankLedgers', '1');
INSERT INTO Options VALUES ('AutomaticInventoryLedgers', '1');
INSERT INTO Options VALUES ('EnableAttributes', '0');
INSERT INTO Options VALUES ('EnableManufacturing', '0');
INSERT INTO Options VALUES ('EnableAccounting', '0');
INSERT INTO Options VALUES ('EnableMultiLocation', '0');
INSERT INTO Options VALUES ('WizardCompleted', '0');
INSERT INTO Currency (Code, Name) VALUES ('PKR', 'Pakistani Rupee');
INSERT INTO CompaniesManager VALUES (1, 'My Company');
INSERT INTO LocationsManager VALUES (1, 'Main Store', 1);

INSERT INTO Countries VALUES (1, 'Pakistan');
INSERT INTO Countries VALUES (2, 'India');
INSERT INTO Countries VALUES (3, 'Bangladesh');
INSERT INTO Countries VALUES (4, 'China');
INSERT INTO Countries VALUES (5, 'United Arab Emirates');
INSERT INTO Countries VALUES (6, 'Saudi Arabia');
INSERT INTO Countries VALUES (7, 'United Kingdom');
INSERT INTO Countries VALUES (8, 'United States');
INSERT INTO Terms VALUES (1, 'Cash');
INSERT INTO Terms VALUES (2, 'Net 15 Days');
INSERT INTO Terms VALUES (3, 'Net 30 Days');
INSERT INTO Units VALUES ('Pcs');
INSERT INTO Units VALUES ('Box');
INSERT INTO Units VALUES ('Kg');
INSERT INTO Units VALUES ('Litre');
INSERT INTO Companies VALUES ('Others');
INSERT INTO Categories VALUES ('General');
INSERT INTO EmployeeManager (EmployeeCode, Name, Login, Password, Role, Telephone, Mobile, Email, Address, City, Country, Salary, Allowances, Balance, IsActive) VALUES (1, 'Administrator', 'admin', 'admin', 'Admin', '', '', '', '', '', '', 0, 0, 0, 1);
INSERT INTO HospitalInfo VALUES (1, 'Hospital Name', '', '', 1);
INSERT INTO Accounts VALUES ('PettyCash', 0);
INSERT INTO Accounts VALUES ('BankCash', 0);
INSERT INTO Accounts VALUES ('Receivables', 0);
INSERT INTO Accounts VALUES ('Payables', 0);

-- Chart of accounts of company 1 (columns: code, name, type, parent, level, leaf, description, opening,
-- closing, side, company, system account).
INSERT INTO ChartOfAccounts VALUES ('100', 'Assets', 'Assets', '0', 0, 0, '', 0, 0, 'Debitor', 1, 0);
INSERT INTO ChartOfAccounts VALUES ('100-001', 'Current Assets', 'Assets', '100', 1, 0, '', 0, 0, 'Debitor', 1, 0);
INSERT INTO ChartOfAccounts VALUES ('100-001-001', 'Cash and Bank', 'Assets', '100-001', 2, 0, '', 0, 0, 'Debitor', 1, 0);
INSERT INTO ChartOfAccounts VALUES ('100-001-001-001', 'Cash In Hand', 'Assets', '100-001-001', 3, 1, '', 0, 0, 'Debitor', 1, 0);
INSERT INTO ChartOfAccounts VALUES ('100-001-001-002', 'Bank Account', 'Assets', '100-001-001', 3, 1, '', 0, 0, 'Debitor', 1, 0);
INSERT INTO ChartOfAccounts VALUES ('100-001-002', 'Inventory', 'Assets', '100-001', 2, 0, '', 0, 0, 'Debitor', 1, 0);
INSERT INTO ChartOfAccounts VALUES ('100-001-002-001', 'General Inventory', 'Assets', '100-001-002', 3, 1, '', 0, 0, 'Debitor', 1, 0);
INSERT INTO ChartOfAccounts VALUES ('100-001-003', 'Accounts Receivable', 'Assets', '100-001', 2, 0, '', 0, 0, 'Debitor', 1, 0);
INSERT INTO ChartOfAccounts VALUES ('100-001-003-001', 'Walk-in Customers', 'Assets', '100-001-003', 3, 1, '', 0, 0, 'Debitor', 1, 0);
INSERT INTO ChartOfAccounts VALUES ('200', 'Liabilities', 'Liabilities', '0', 0, 0, '', 0, 0, 'Creditor', 1, 0);
INSERT INTO ChartOfAccounts VALUES ('200-001', 'Current Liabilities', 'Liabilities', '200', 1, 0, '', 0, 0, 'Creditor', 1, 0);
INSERT INTO ChartOfAccounts VALUES ('200-001-001', 'Accounts Payable', 'Liabilities', '200-001', 2, 0, '', 0, 0, 'Creditor', 1, 0);
INSERT INTO ChartOfAccounts VALUES ('200-001-001-001', 'General Suppliers', 'Liabilities', '200-001-001', 3, 1, '', 0, 0, 'Creditor', 1, 0);
INSERT INTO ChartOfAccounts VALUES ('200-001-002', 'Employees', 'Liabilities', '200-001', 2, 0, '', 0, 0, 'Creditor', 1, 0);
INSERT INTO ChartOfAccounts VALUES ('300', 'Equity', 'Equity', '0', 0, 0, '', 0, 0, 'Creditor', 1, 0);
INSERT INTO ChartOfAccounts VALUES ('300-001', 'Owners Equity', 'Equity', '300', 1, 0, '', 0, 0, 'Creditor', 1, 0);
INSERT INTO ChartOfAccounts VALUES ('300-001-001', 'Capital', 'Equity', '300-001', 2, 0, '', 0, 0, 'Creditor', 1, 0);
INSERT INTO ChartOfAccounts VALUES ('300-001-001-001', 'Owners Capital', 'Equity', '300-001-001', 3, 1, '', 0, 0, 'Creditor', 1, 0);
INSERT INTO ChartOfAccounts VALUES ('400', 'Income', 'Income', '0', 0, 0, '', 0, 0, 'Creditor', 1, 0);
INSERT INTO ChartOfAccounts VALUES ('400-001', 'Sales', 'Income', '400', 1, 0, '', 0, 0, 'Creditor', 1, 0);
INSERT INTO ChartOfAccounts VALUES ('400-001-001', 'Product Sales', 'Income', '400-001', 2, 0, '', 0, 0, 'Creditor', 1, 0);
INSERT INTO ChartOfAccounts VALUES ('400-001-001-001', 'General Sales', 'Income', '400-001-001', 3, 1, '', 0, 0, 'Creditor', 1, 0);
INSERT INTO ChartOfAccounts VALUES ('400-002', 'Other Income', 'Income', '400', 1, 0, '', 0, 0, 'Creditor', 1, 0);
INSERT INTO ChartOfAccounts VALUES ('400-002-001', 'Discounts', 'Income', '400-002', 2, 0, '', 0, 0, 'Creditor', 1, 0);
INSERT INTO ChartOfAccounts VALUES ('400-002-001-001', 'Discount Taken', 'Income', '400-002-001', 3, 1, '', 0, 0, 'Creditor', 1, 0);
INSERT INTO ChartOfAccounts VALUES ('500', 'Expenses', 'Expenses', '0', 0, 0, '', 0, 0, 'Debitor', 1, 0);
INSERT INTO ChartOfAccounts VALUES ('500-001', 'Cost of Sales', 'Expenses', '500', 1, 0, '', 0, 0, 'Debitor', 1, 0);
INSERT INTO ChartOfAccounts VALUES ('500-001-001', 'Cost of Goods Sold', 'Expenses', '500-001', 2, 0, '', 0, 0, 'Debitor', 1, 0);
INSERT INTO ChartOfAccounts VALUES ('500-001-001-001', 'General Cost of Goods Sold', 'Expenses', '500-001-001', 3, 1, '', 0, 0, 'Debitor', 1, 0);
INSERT INTO ChartOfAccounts VALUES ('500-001-002', 'Purchase Expenses', 'Expenses', '500-001', 2, 0, '', 0, 0, 'Debitor', 1, 0);
INSERT INTO ChartOfAccounts VALUES ('500-001-002-001', 'Freight Paid', 'Expenses', '500-001-002', 3, 1, '', 0, 0, 'Debitor', 1, 0);
INSERT INTO ChartOfAccounts VALUES ('500-002', 'Operating Expenses', 'Expenses', '500', 1, 0, '', 0, 0, 'Debitor', 1, 0);
INSERT INTO ChartOfAccounts VALUES ('500-002-001', 'Salaries and Wages', 'Expenses', '500-002', 2, 0, '', 0, 0, 'Debitor', 1, 0);
INSERT INTO ChartOfAccounts VALUES ('500-002-001-001', 'Salaries', 'Expenses', '500-002-001', 3, 1, '', 0, 0, 'Debitor', 1, 0);

-- The system accounting functions (LinkAccounts lists ID 8 and up). 11, 13, 17, 18, 19 and 20 are header
-- accounts, linked to level-2 accounts that automatic ledgers are made under; the others are the defaults
-- the postings use when a party or product has no account of its own.
INSERT INTO LinkedAccounts VALUES (8, 'Petty Cash', '100-001-001-001', 1);
INSERT INTO LinkedAccounts VALUES (9, 'Freight Paid', '500-001-002-001', 1);
INSERT INTO LinkedAccounts VALUES (10, 'Discount Taken', '400-002-001-001', 1);
INSERT INTO LinkedAccounts VALUES (11, 'Inventory Header', '100-001-002', 1);
INSERT INTO LinkedAccounts VALUES (12, 'Default Inventory', '100-001-002-001', 1);
INSERT INTO LinkedAccounts VALUES (13, 'Cost Of Goods Sold Header', '500-001-001', 1);
INSERT INTO LinkedAccounts VALUES (14, 'Default Cost Of Goods Sold', '500-001-001-001', 1);
INSERT INTO LinkedAccounts VALUES (15, 'Default Sales', '400-001-001-001', 1);
INSERT INTO LinkedAccounts VALUES (16, 'Default Supplier Payable', '200-001-001-001', 1);
INSERT INTO LinkedAccounts VALUES (17, 'Sales Header', '400-001-001', 1);
INSERT INTO LinkedAccounts VALUES (18, 'Employees Header', '200-001-002', 1);
INSERT INTO LinkedAccounts VALUES (19, 'Suppliers Header', '200-001-001', 1);
INSERT INTO LinkedAccounts VALUES (20, 'Customers Header', '100-001-003', 1);
INSERT INTO LinkedAccounts VALUES (21, 'Default Customer Receivable', '100-001-003-001', 1);

-- The templates a database flush restores: both start as the chart above.
INSERT INTO ChartOfAccounts_Retaila SELECT * FROM ChartOfAccounts;
INSERT INTO ChartOfAccounts_JellyERP SELECT * FROM ChartOfAccounts;
INSERT INTO LinkedAccounts_Retaila SELECT * FROM LinkedAccounts;
INSERT INTO LinkedAccounts_JellyERP SELECT * FROM LinkedAccounts;

-- The catalogue Options "Load Medicines" copies in.
INSERT INTO Companies_Medicines VALUES ('Others');
INSERT INTO Categories_Medicines VALUES ('Tablet');
INSERT INTO Categories_Medicines VALUES ('Capsule');
INSERT INTO Categories_Medicines VALUES ('Syrup');
INSERT INTO ProductsManager_Medicines VALUES (1, 'Paracetamol 500mg', 'Others', 'Tablet', '10X10', 0, 0, 0, 0, 2, 200, '', 'Paracetamol', 1, NULL, 10, 1, '', 'Pcs', 1, NULL, NULL, NULL, 0, 0, 0, 0);
INSERT INTO ProductsManager_Medicines VALUES (2, 'Amoxicillin 250mg', 'Others', 'Capsule', '10X10', 0, 0, 0, 0, 8, 800, '', 'Amoxicillin', 1, NULL, 10, 1, '', 'Pcs', 1, NULL, NULL, NULL, 0, 0, 0, 0);
INSERT INTO ProductsManager_Medicines VALUES (3, 'Ibuprofen 400mg', 'Others', 'Tablet', '10X10', 0, 0, 0, 0, 4, 400, '', 'Ibuprofen', 1, NULL, 10, 1, '', 'Pcs', 1, NULL, NULL, NULL, 0, 0, 0, 0);
INSERT INTO ProductsManager_Medicines VALUES (4, 'Cough Syrup 120ml', 'Others', 'Syrup', '1X1', 0, 0, 0, 0, 150, 150, '', 'Dextromethorphan', 1, NULL, 10, 1, '', 'Pcs', 1, NULL, NULL, NULL, 0, 0, 0, 0);
