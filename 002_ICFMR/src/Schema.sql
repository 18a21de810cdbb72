-- The cost-report database: every table and column the program reads or writes, with the rows it
-- relies on. The build makes the template files from this text with the sqlite3 command-line tool
-- (data/AccessDB.mdb, AccessDbBlank.mdb, AccessBlankReportDB.mdb); the program reaches them through
-- the OleDb stand-in in stubs/OleDb. Keys are INTEGER PRIMARY KEY (numbered by the database when
-- left empty), amounts DOUBLE, dates DATETIME, yes/no BOOLEAN; line numbers (_SrNo) compare as Jet's
-- text does, whatever the case. Page6 keeps its columns' Pg5_ names.
-- Page18Desc and Page22_Qry are made by the program itself; Page25's Pg25_State is added by
-- UpdateDatabaseOnLoad.

-- First column: 1 means the notice shown on opening a cost report is not shown again.
CREATE TABLE ICFMR_DontShow (DontShowAgain INTEGER);
INSERT INTO ICFMR_DontShow VALUES (0);

-- Identification: one row, written by UPDATEs without WHERE.
CREATE TABLE Page1 (Pg1_Page1_PK INTEGER PRIMARY KEY, Pg1_CorporateName TEXT, Pg1_FacilityName TEXT,
  Pg1_StreetAddress TEXT, Pg1_City TEXT, Pg1_State TEXT, Pg1_ZipCode TEXT, Pg1_ContactPerson TEXT,
  Pg1_Phone TEXT, Pg1_Phone_Ext TEXT, Pg1_Fax TEXT, Pg1_Fax_Ext TEXT, Pg1_Email TEXT,
  Pg1_PeriodForm DATETIME, Pg1_PeriodTo DATETIME, Pg1_DeteCompleted DATETIME, Pg1_TypeOfControl TEXT,
  Pg1_GovOther TEXT, Pg1_NonProfitOther TEXT, Pg1_ICFMRVendorNo TEXT, Pg1_VN TEXT, Pg1_Other TEXT,
  Pg1_OtherID TEXT);
INSERT INTO Page1 (Pg1_Page1_PK) VALUES (1);

-- Statistical data: one row.
CREATE TABLE Page2 (Pg2_Page2_PK INTEGER PRIMARY KEY, Pg2_LicencedCapAtBeginning INTEGER,
  Pg2_LicencedCapAtEnd INTEGER, Pg2_ClientsInFacilityAtEnd INTEGER, Pg2_MedicaidClientDays INTEGER,
  Pg2_OtherClientDays INTEGER, Pg2_TotClientDaysPaidAndPayable INTEGER);
INSERT INTO Page2 (Pg2_Page2_PK) VALUES (1);

-- Ownership: owners, changes during the period, leased assets (rows added by the user).
CREATE TABLE Page3a (Pg3a_Page3a_PK INTEGER PRIMARY KEY, Pg3a_Name TEXT, Pg3a_Function TEXT,
  Pg3a_PercentageOfWWeek DOUBLE, Pg3a_PercentageOfOwnership DOUBLE, Pg3a_CompensationIncluded DOUBLE);
CREATE TABLE Page3b (Pg3b_Page3b_PK INTEGER PRIMARY KEY, Pg3b_TypeOfChange TEXT, Pg3b_FormDate TEXT,
  Pg3b_ToDate TEXT, Pg3b_DateOfChange DATETIME);
CREATE TABLE Page3c (Pg3c_Page3c_PK INTEGER PRIMARY KEY, Pg3c_OwnerOfLeasedAssets TEXT,
  Pg3c_RelationshipToFacility TEXT, Pg3c_MonthlyPayments DOUBLE);

-- Ownership continued: questions answered yes or no (the first one decides the report's related
-- organization sections), related organizations (4a), owners' interests in other facilities (4b).
CREATE TABLE Page4 (Pg4_Page4_PK INTEGER PRIMARY KEY, Pg4_SrNo TEXT COLLATE NOCASE, Pg4_Question TEXT, Pg4_YesNo BOOLEAN);
INSERT INTO Page4 VALUES
  (1, '1', 'Does the facility buy services, facilities or supplies from related organizations?', 0),
  (2, '2', 'Do any owners, officers or directors have an interest in other health care facilities?', 0);
CREATE TABLE Page4a (Pg4a_Page4a_PK INTEGER PRIMARY KEY, Pg4a_Name TEXT, Pg4a_Relationship TEXT, Pg4a_Amount DOUBLE);
CREATE TABLE Page4b (Pg4b_Page4b_PK INTEGER PRIMARY KEY, Pg4b_Name TEXT, Pg4b_Facility TEXT);

-- Staff and other information: one row.
CREATE TABLE Page5 (Pg5_Page5_PK INTEGER PRIMARY KEY, Pg5_AdministratorName TEXT,
  Pg5_AdministratorLicenseNo TEXT, Pg5_QMRPName TEXT, Pg5_DirectorOfNursingName TEXT, Pg5_NoOfEmployees INTEGER);
INSERT INTO Page5 (Pg5_Page5_PK) VALUES (1);

-- Vehicles, mortgages, other rates: the page inserts its one row when the table is empty.
CREATE TABLE Page6 (Pg6_Page6_PK INTEGER PRIMARY KEY, Pg5_NoOfVehiclesOwnedOrLeased INTEGER,
  Pg5_NoOfMortgagesOnFixedAssets INTEGER, Pg5_FMorigDate DATETIME, Pg5_FMAmt DOUBLE, Pg5_FMIntRate DOUBLE,
  Pg5_FMAmortPeriod TEXT, Pg5_SMorigeDate DATETIME, Pg5_SMAmt DOUBLE, Pg5_SMIntRate DOUBLE,
  Pg5_SMAmortPeriod TEXT, Pg5_TMorigDate DATETIME, Pg5_TMAmt DOUBLE, Pg5_TMIntRate DOUBLE,
  Pg5_TMAmortPeriod TEXT, Pg5_PrivateClientRate DOUBLE, Pg5_OtherStateOrFederalRates DOUBLE,
  Pg5_Others_Desc TEXT, Pg5_OthersAmt DOUBLE);

-- Staffing pattern.
CREATE TABLE Page7 (Pg7_Page7_PK INTEGER PRIMARY KEY, Pg7_SrNo TEXT COLLATE NOCASE, Pg7_Position TEXT,
  Pg7_NoOfEmployees INTEGER, Pg7_HoursPaid DOUBLE);
INSERT INTO Page7 (Pg7_Page7_PK, Pg7_SrNo, Pg7_Position) VALUES (1, '1', 'Administrator'), (2, '2', 'QMRP'),
  (3, '3', 'Registered nurses'), (4, '4', 'Licensed practical nurses'), (5, '5', 'Direct care workers'),
  (6, '6', 'Therapists'), (7, '7', 'Dietary'), (8, '8', 'Housekeeping and laundry'), (9, '9', 'Maintenance'),
  (10, '10', 'Office and clerical'), (11, '11', 'Other');

-- Balance sheet, assets: grid row r is key r + 1. Headings 1, 13, 27 and row key 7 carry no amount;
-- 6, 16, 18, 20, 22, 24 are deductions; 11 and 32 are the renamable "Other (Specify)" lines 9 and 28;
-- 12, 26, 33 subtotals; 34 total assets (line 30).
CREATE TABLE Page8 (Pg8_Page8_PK INTEGER PRIMARY KEY, Pg8_SrNo TEXT COLLATE NOCASE, Pg8_Description TEXT, Pg8_BalanceSheetAmt DOUBLE);
INSERT INTO Page8 VALUES (1, NULL, 'Current Assets', NULL), (2, '1', 'Cash on hand and in banks', 0),
  (3, '2', 'Temporary investments', 0), (4, '3', 'Notes receivable', 0), (5, '4', 'Accounts receivable', 0),
  (6, '5', 'Less: allowance for uncollectible accounts', 0), (7, NULL, 'Other current assets', NULL),
  (8, '6', 'Inventories', 0), (9, '7', 'Prepaid expenses', 0), (10, '8', 'Due from related parties', 0),
  (11, '9', 'Other (Specify)', 0), (12, '10', 'Total current assets', 0),
  (13, NULL, 'Property, Plant and Equipment', NULL), (14, '11', 'Land', 0), (15, '12', 'Buildings', 0),
  (16, '13', 'Less: accumulated depreciation', 0), (17, '14', 'Leasehold improvements', 0),
  (18, '15', 'Less: accumulated amortization', 0), (19, '16', 'Equipment', 0),
  (20, '17', 'Less: accumulated depreciation', 0), (21, '18', 'Vehicles', 0),
  (22, '19', 'Less: accumulated depreciation', 0), (23, '20', 'Land improvements', 0),
  (24, '21', 'Less: accumulated depreciation', 0), (25, '22', 'Construction in progress', 0),
  (26, '23', 'Total property, plant and equipment', 0), (27, NULL, 'Other Assets', NULL),
  (28, '24', 'Investments', 0), (29, '25', 'Deposits', 0), (30, '26', 'Deferred charges', 0),
  (31, '27', 'Organization costs', 0), (32, '28', 'Other (Specify)', 0), (33, '29', 'Total other assets', 0),
  (34, '30', 'Total assets', 0);

-- Balance sheet, liabilities and capital; key 26 is total liabilities and capital (line 47).
CREATE TABLE Page9 (Pg9_Page9_PK INTEGER PRIMARY KEY, Pg9_SrNo TEXT COLLATE NOCASE, Pg9_Description TEXT, Pg9_BalanceSheetAmt DOUBLE);
INSERT INTO Page9 VALUES (1, NULL, 'Current Liabilities', NULL), (2, '31', 'Accounts payable', 0),
  (3, '32', 'Notes payable', 0), (4, '33', 'Accrued salaries and wages', 0), (5, '34', 'Accrued payroll taxes', 0),
  (6, '35', 'Accrued interest', 0), (7, '36', 'Current portion of long-term debt', 0),
  (8, '37', 'Due to related parties', 0), (9, '38', 'Other (Specify)', 0), (10, '39', 'Total current liabilities', 0),
  (11, NULL, 'Long-Term Liabilities', NULL), (12, '40', 'Mortgages payable', 0), (13, '41', 'Notes payable', 0),
  (14, '42', 'Due to related parties', 0), (15, '43', 'Other (Specify)', 0),
  (16, '44', 'Total long-term liabilities', 0), (17, '45', 'Total liabilities', 0), (18, NULL, 'Capital', NULL),
  (19, NULL, 'Capital stock', 0), (20, NULL, 'Paid-in capital', 0), (21, NULL, 'Retained earnings', 0),
  (22, NULL, 'Proprietor''s or partners'' capital', 0), (23, NULL, 'Fund balance', 0),
  (24, NULL, 'Other (Specify)', 0), (25, '46', 'Total capital', 0), (26, '47', 'Total liabilities and capital', 0);

-- Income statement; key 25 is the beauty or barber shop line, Page10Misc the miscellaneous revenue.
CREATE TABLE Page10 (Pg10_Page10_PK INTEGER PRIMARY KEY, Pg10_SrNo TEXT COLLATE NOCASE, Pg10_Description TEXT, Pg10_Amount DOUBLE);
INSERT INTO Page10 (Pg10_Page10_PK, Pg10_SrNo, Pg10_Description) VALUES (1, NULL, 'Revenue from Client Care'),
  (2, '48', 'Medicaid'), (3, '49', 'Medicare'), (4, '50', 'Private pay'), (5, '51', 'Other payers'),
  (6, '52', 'Total client care revenue'), (7, NULL, 'Other Revenue'), (8, '53', 'Interest income'),
  (9, '54', 'Contributions'), (10, '55', 'Grants'), (11, '56', 'Vending machines'), (12, '57', 'Rental income'),
  (13, '58', 'Meals sold to employees and guests'), (14, '59', 'Telephone'), (15, '60', 'Sale of supplies'),
  (16, '61', 'Medical records fees'), (17, '62', 'Laundry services sold'), (18, '63', 'Purchase discounts and rebates'),
  (19, '64', 'Recovery of bad debts'), (20, '65', 'Insurance recoveries'), (21, '66', 'Gain on sale of assets'),
  (22, '67', 'Workshop revenue'), (23, '68', 'Day program revenue'), (24, '69', 'Transportation revenue'),
  (25, '70', 'Beauty or Barber Shop'), (26, '71', 'Miscellaneous revenue'), (27, '72', 'Total other revenue'),
  (28, '73', 'Total revenue'), (29, '74', 'Total expenses'), (30, '75', 'Net income (loss)');
CREATE TABLE Page10Misc (Pg10Misc_Page10Misc_PK INTEGER PRIMARY KEY, Pg10Misc_Description TEXT, Pg10Misc_Amount DOUBLE);

-- Schedules A (pages 11, 12), B (13), C (14, 15, 16) and D (17): lines with expense per books,
-- adjustments (page 18) and allowable expenses. Key 1 of pages 11, 13, 14, 15 and 17 is a heading.
-- The lines are numbered within the ranges of the pages' captions: page 11 lines 1-18b, 12 19a-34,
-- 14 1-21, 15 22-36d and 16 37-52b; page 18 finds a line by its page and number.
CREATE TABLE Page11 (Pg11_Page11_PK INTEGER PRIMARY KEY, Pg11_SrNo TEXT COLLATE NOCASE, Pg11_Description TEXT,
  Pg11_ExpensePerBooks DOUBLE, Pg11_Adjustments DOUBLE, Pg11_AllowableExpenses DOUBLE);
INSERT INTO Page11 (Pg11_Page11_PK, Pg11_SrNo, Pg11_Description) VALUES (1, NULL, 'Direct Care Salaries and Wages'),
  (2, '1', 'QMRP'), (3, '2', 'Registered nurses'), (4, '3', 'Licensed practical nurses'), (5, '4', 'Direct care workers'),
  (6, '5', 'Direct care supervisors'), (7, '6', 'Physical therapy'), (8, '7', 'Occupational therapy'),
  (9, '8', 'Speech therapy'), (10, '9', 'Psychology'), (11, '10', 'Social work'), (12, '18a', 'Recreation'),
  (13, '18b', 'Other direct care salaries');
CREATE TABLE Page12 (Pg12_Page12_PK INTEGER PRIMARY KEY, Pg12_SrNo TEXT COLLATE NOCASE, Pg12_Description TEXT,
  Pg12_ExpensePerBooks DOUBLE, Pg12_Adjustments DOUBLE, Pg12_AllowableExpenses DOUBLE);
INSERT INTO Page12 (Pg12_Page12_PK, Pg12_SrNo, Pg12_Description) VALUES (1, '19a', 'Payroll taxes - direct care'),
  (2, '19b', 'Employee benefits - direct care'), (3, '20', 'Contract direct care services'),
  (4, '21', 'Medical and nursing supplies'), (5, '22', 'Training and habilitation supplies'),
  (6, '34', 'Other direct care costs');
CREATE TABLE Page13 (Pg13_Page13_PK INTEGER PRIMARY KEY, Pg13_SrNo TEXT COLLATE NOCASE, Pg13_Description TEXT,
  Pg13_ExpensePerBooks DOUBLE, Pg13_Adjustments DOUBLE, Pg13_AllowableExpenses DOUBLE);
INSERT INTO Page13 (Pg13_Page13_PK, Pg13_SrNo, Pg13_Description) VALUES (1, NULL, 'Care Related Costs'),
  (2, '1', 'Dietary salaries'), (3, '2', 'Raw food'), (4, '3', 'Dietary supplies'), (5, '4', 'Social services'),
  (6, '5', 'Activities and recreation'), (7, '6', 'Medical director'), (8, '7', 'Pharmacy consultant'),
  (9, '8', 'Dietitian consultant'), (10, '9', 'Laboratory and X-ray'), (11, '10', 'Transportation of clients'),
  (12, '11', 'Medical records'), (13, '12', 'Educational expenses'), (14, '13', 'Other care related costs');
CREATE TABLE Page14 (Pg14_Page14_PK INTEGER PRIMARY KEY, Pg14_SrNo TEXT COLLATE NOCASE, Pg14_Description TEXT,
  Pg14_ExpensePerBooks DOUBLE, Pg14_Adjustments DOUBLE, Pg14_AllowableExpenses DOUBLE);
INSERT INTO Page14 (Pg14_Page14_PK, Pg14_SrNo, Pg14_Description) VALUES (1, NULL, 'Administrative and Operating Costs'),
  (2, '1', 'Administrator'), (3, '2', 'Assistant administrator'), (4, '3', 'Office and clerical salaries'),
  (5, '4', 'Housekeeping salaries'), (6, '5', 'Laundry salaries'), (7, '6', 'Maintenance salaries'),
  (8, '7', 'Payroll taxes'), (9, '8', 'Employee benefits'), (10, '9', 'Workers'' compensation insurance'),
  (11, '10', 'Housekeeping supplies'), (12, '11', 'Laundry supplies and linen'), (13, '12', 'Employee training'),
  (14, '13', 'Repairs and maintenance'), (15, '14', 'Maintenance supplies'), (16, '15', 'Utilities'),
  (17, '16', 'Telephone'), (18, '17', 'Office supplies and printing'), (19, '18', 'Postage'),
  (20, '19', 'Data processing'), (21, '21', 'Contract services');
-- Keys 1 and 8 are headings, 19-22 the miscellaneous lines, 23 their total.
CREATE TABLE Page15 (Pg15_Page15_PK INTEGER PRIMARY KEY, Pg15_SrNo TEXT COLLATE NOCASE, Pg15_Description TEXT,
  Pg15_ExpensePerBooks DOUBLE, Pg15_Adjustments DOUBLE, Pg15_AllowableExpenses DOUBLE);
INSERT INTO Page15 (Pg15_Page15_PK, Pg15_SrNo, Pg15_Description) VALUES (1, NULL, 'Administrative and General'),
  (2, '22', 'Accounting and auditing'), (3, '23', 'Legal fees'), (4, '24a', 'Management fees'),
  (5, '24b', 'Home office costs'), (6, '25', 'Consultant fees'), (7, '26', 'Dues and subscriptions'),
  (8, NULL, 'Other Administrative Costs'), (9, '27', 'Advertising'), (10, '28', 'Travel'),
  (11, '29', 'Liability insurance'), (12, '30', 'Licenses and taxes'), (13, '31', 'Bank charges'),
  (14, '32', 'Seminars and conventions'), (15, '33', 'Contributions'), (16, '34', 'Bad debts'),
  (17, '35a', 'Vehicle operating costs'), (18, '35b', 'Penalties and fines'), (19, '36a', NULL), (20, '36b', NULL),
  (21, '36c', NULL), (22, '36d', NULL), (23, '36', 'Total miscellaneous');
-- The page 15 report reads the total's expense per books as a number.
UPDATE Page15 SET Pg15_ExpensePerBooks = 0, Pg15_Adjustments = 0, Pg15_AllowableExpenses = 0 WHERE Pg15_Page15_PK = 23;
CREATE TABLE Page16 (Pg16_Page16_PK INTEGER PRIMARY KEY, Pg16_SrNo TEXT COLLATE NOCASE, Pg16_Description TEXT,
  Pg16_ExpensePerBooks DOUBLE, Pg16_Adjustments DOUBLE, Pg16_AllowableExpenses DOUBLE);
INSERT INTO Page16 (Pg16_Page16_PK, Pg16_SrNo, Pg16_Description) VALUES (1, '37', 'Interest - working capital'),
  (2, '52a', 'Amortization of organization costs'), (3, '52b', 'Other administrative and operating costs');
CREATE TABLE Page17 (Pg17_Page17_PK INTEGER PRIMARY KEY, Pg17_SrNo TEXT COLLATE NOCASE, Pg17_Description TEXT,
  Pg17_ExpensePerBooks DOUBLE, Pg17_Adjustments DOUBLE, Pg17_AllowableExpenses DOUBLE);
INSERT INTO Page17 (Pg17_Page17_PK, Pg17_SrNo, Pg17_Description) VALUES (1, NULL, 'Capital Costs'),
  (2, '1', 'Depreciation - buildings and improvements'), (3, '2', 'Depreciation - equipment'),
  (4, '3', 'Depreciation - vehicles'), (5, '4', 'Amortization of leasehold improvements'),
  (6, '5', 'Interest - mortgage'), (7, '6', 'Interest - other capital debt'), (8, '7', 'Rent - building'),
  (9, '8', 'Rent - equipment'), (10, '9', 'Rent - vehicles'), (11, '10', 'Property taxes'),
  (12, '11', 'Property insurance');

-- Adjustments for income (18a) and Schedule E, one row per adjustment of a schedule line (18b:
-- page 11-17 and that page's line key).
CREATE TABLE Page18a (Pg18a_Page18a_PK INTEGER PRIMARY KEY, Pg18a_SrNo TEXT COLLATE NOCASE, Pg18a_Description TEXT, Pg18a_Amount DOUBLE);
INSERT INTO Page18a (Pg18a_Page18a_PK, Pg18a_SrNo, Pg18a_Description) VALUES (1, '1', 'Interest income'),
  (2, '2', 'Vending machines'), (3, '3', 'Beauty or barber shop'), (4, '4', 'Meals sold to employees and guests'),
  (5, '5', 'Telephone'), (6, '6', 'Rental income'), (7, '7', 'Purchase discounts and rebates'), (8, '8', 'Other');
CREATE TABLE Page18b (Pg18b_Page18b_PK INTEGER PRIMARY KEY, Pg18b_PageNo INTEGER, Pg18b_ScheduleID INTEGER,
  Pg18b_Schedule TEXT, Pg18b_SchedLineRef TEXT, Pg18b_Explanation TEXT, Pg18b_Amount DOUBLE);

-- Costs per day by category (the figures are computed from pages 2 and 11-17).
CREATE TABLE Page19 (Pg19_Page19_PK INTEGER PRIMARY KEY, Pg19_SrNo TEXT COLLATE NOCASE, Pg19_Description TEXT);
INSERT INTO Page19 VALUES (1, 'A', 'Direct care'), (2, 'B', 'Care related'), (3, 'C', 'Administrative and operating'),
  (4, 'D', 'Capital'), (5, NULL, 'Total');

-- Allocation methods; depreciation schedule (rows added by the user).
CREATE TABLE Page20 (Pg20_Page20_PK INTEGER PRIMARY KEY, Pg20_CostCenter TEXT, Pg20_AllocationMethod TEXT);
CREATE TABLE Page21 (Pg21_Page21_PK INTEGER PRIMARY KEY, Pg21_CostCenter TEXT, Pg21_AllocationMethod TEXT);
CREATE TABLE Page22 (Pg22_Page22_PK INTEGER PRIMARY KEY, Pg22_Description TEXT, Pg22_DateAcquired DATETIME,
  Pg22_Cost DOUBLE, Pg22_UsefulLife DOUBLE, Pg22_CurrentDepreciation DOUBLE, Pg22_AccumulatedDepreciation DOUBLE);

-- Pervasive-plus: one row per group (1-4) and line (1-6), made when its first figure is saved.
CREATE TABLE Page23 (Pg23_Page23_PK INTEGER PRIMARY KEY, Pg23_refGroupNo INTEGER, Pg23_RefLineNo INTEGER,
  Pg23_Intermittent DOUBLE, Pg23_Limited DOUBLE, Pg23_Extensive DOUBLE, Pg23_Pervasive DOUBLE, Pg23_Total DOUBLE);

-- Direct care floor limitation.
CREATE TABLE Page24 (Pg24_Page24_PK INTEGER PRIMARY KEY, Pg24_SrNo TEXT COLLATE NOCASE, Pg24_Description TEXT, Pg24_Amount DOUBLE);
INSERT INTO Page24 (Pg24_Page24_PK, Pg24_SrNo, Pg24_Description) VALUES (1, '1', 'Direct care rate'),
  (2, '2', 'Medicaid client days'), (3, '3', 'Direct care revenue (line 1 x line 2)'), (4, '4', 'Floor percentage'),
  (5, '5', 'Direct care floor (line 3 x line 4)'), (6, '6', 'Allowable direct care costs (Schedule A)'),
  (7, '7', 'Amount by which the floor exceeds direct care costs');

-- Certification statement: one row.
CREATE TABLE Page25 (Pg25_Page25_PK INTEGER PRIMARY KEY, Pg25_OfficerName TEXT, Pg25_Title TEXT,
  Pg25_PreparerName TEXT, Pg25_Address TEXT, Pg25_City TEXT, Pg25_ZipCode TEXT, Pg25_Phone TEXT);
INSERT INTO Page25 (Pg25_Page25_PK) VALUES (1);
