-- IntactPayRoll_v1: the payroll program's own database (PostgreSQL 15), with the first rows a new
-- installation needs to start and log in. Loaded into a fresh database after stubs/tsql-compat.sql.
-- Identifiers are unquoted in the code's spelling (PostgreSQL folds them to lower case, as it folds
-- the code's SQL). Types follow how the code reads each column: GetString -> varchar,
-- GetInt16 -> smallint, GetByte -> smallint, GetInt32 -> integer, GetInt64 -> bigint,
-- GetDouble -> double precision, GetDateTime -> timestamp, images -> bytea.

SET client_min_messages = warning;

-- Text that sorts by its numbers ('2' before '10'), for PS_PayBillHeadDetails.PH_SeqNo.
CREATE COLLATION SeqNoOrder (provider = icu, locale = 'und-u-kn-true');

-------------------------------------------------------------------------------------------------
-- System tables
-------------------------------------------------------------------------------------------------

-- One-row table for "Select GetDate() From P_Duel" (frmMenu, DatabaseLibrary.GetServerDateTime).
CREATE TABLE P_Duel (
    Dummy varchar(1) NOT NULL PRIMARY KEY
);

-- Settings per user ('**' = all users). frmMenu, DatabaseLibrary (Get/SetEnvironment),
-- frmUserCreation (copies ADMIN's rows to a new user), frmDate, frmDeveloperPanel, frmPrintPayBill1.
CREATE TABLE P_EnvironmentSetup (
    U_ID        varchar(20)  NOT NULL,
    FieldDetail varchar(50)  NOT NULL,
    FieldValue  varchar,
    PRIMARY KEY (U_ID, FieldDetail)
);

-- Report settings per report (font, column width ratio, header/footer lines, gaps).
-- DatabaseLibrary (Get/SetPrintSetupEnvironment, ClearBillTransaction), frmReportSetupDialog,
-- frmTransferListOfDeductionsSetup, frmGPFSlipSetup, the bill, slip, register and transfer list forms.
CREATE TABLE P_PrintSetupEnvironment (
    SetupFor    varchar(100) NOT NULL,
    FieldDetail varchar(50)  NOT NULL,
    FieldValue  varchar,
    PRIMARY KEY (SetupFor, FieldDetail)
);

-- Page setup per document (hundredths of an inch). IntactPrinting.PrinterSetup, DatabaseLibrary,
-- frmPayBill, frmArrearBill, frmBonusBil.
CREATE TABLE IntactPageSetupEnvironment (
    SetupFor      varchar(100) NOT NULL PRIMARY KEY,
    PaperWidth    smallint,
    PaperHeight   smallint,
    PaperKind     smallint,
    Landscape     smallint,
    MargineLeft   double precision,
    MargineRight  double precision,
    MargineTop    double precision,
    MargineButtom double precision
);

-- Free key/value settings. DatabaseLibrary.GetManualData.
CREATE TABLE P_ManualDataSetting (
    FieldID    varchar(50) NOT NULL PRIMARY KEY,
    FieldValue varchar
);

-- Users; Password stored with Encrypt_v1, U_Type 'A' (admin) or 'O' (operator), Active 'Y'/'N'.
-- frmUserCreation, frmServiceAuthentication, frmDeveloperPanel, DatabaseLibrary.GetUserNameToCode.
CREATE TABLE P_User (
    U_ID     varchar(20) NOT NULL PRIMARY KEY,
    U_Name   varchar(50),
    U_Type   varchar(1),
    Password varchar(200),
    Active   varchar(1)
);

-- Services (menu rights). DefaultPermission '1'/'0'; each right 'Y'/'N', or 'X' where the service
-- has no such right. frmServiceAuthentication, frmUserCreation.
CREATE TABLE P_Services (
    ServiceNo         smallint    NOT NULL PRIMARY KEY,
    ServiceName       varchar(100),
    DefaultPermission varchar(1),
    AddNew            varchar(1),
    Mod               varchar(1),
    Del               varchar(1),
    Disp              varchar(1),
    Prn               varchar(1),
    PrnDupt           varchar(1)
);

-- Rights of each user on each service; Allowed '1'/'0'.
-- DatabaseLibrary (CheckAuthentication, PermissionOnCCC), frmServiceAuthentication, frmUserCreation.
CREATE TABLE P_ServiceAuthentication (
    ServiceNo smallint    NOT NULL,
    U_ID      varchar(20) NOT NULL,
    Allowed   varchar(1),
    AddNew    varchar(1),
    Mod       varchar(1),
    Del       varchar(1),
    Disp      varchar(1),
    Prn       varchar(1),
    PrnDupt   varchar(1),
    PRIMARY KEY (U_ID, ServiceNo)
);

-- Employee photographs. frmImageManagement, DatabaseLibrary.ClearEmployeeDetails.
CREATE TABLE P_Photograph (
    Emp_ID        bigint NOT NULL PRIMARY KEY,
    PassportPhoto bytea,
    StampPhoto    bytea
);

-- Other pictures by ID. frmImageManagement.
CREATE TABLE P_UsedPicture (
    PictureID varchar(50) NOT NULL PRIMARY KEY,
    Picture   bytea
);

-------------------------------------------------------------------------------------------------
-- Employees
-------------------------------------------------------------------------------------------------

-- Departments. frmDeptPaySummary.
CREATE TABLE PS_Department (
    DepartmentName varchar(50) NOT NULL PRIMARY KEY,
    SeqNo          bigint
);

-- Designations. frmDeveloperPanel, DatabaseLibrary.ClearEmployeeDesignation.
CREATE TABLE PS_EmployeeDesignation (
    EmployeeDesignation varchar(50) NOT NULL PRIMARY KEY
);

-- Employee profile. Flags 'Y'/'N'; isGPF_Per 1 = deduct GPF at GPF_PER percent.
-- Lengths of Emp_Name, Address, City, State, Contact_No1/2, SalaryAcNo and GPF_Ac_No are those
-- frmDeveloperPanel's import checks. Columns that import leaves out get the defaults below.
-- DatabaseLibrary, PayRollHeadsLib, GPFLibrary, GPFHeadFootSettingLib, frmDeveloperPanel,
-- frmListOfEmployee, frmGetEmpIDList, frmEmployeesInPayRule, frmPayBill, frmPayHistoryOfEmployee,
-- the transfer lists, frmNPSBallenceReportAll, frmDeptPaySummary and the GPF entry forms.
CREATE TABLE PS_Employee (
    Emp_ID           bigint       NOT NULL PRIMARY KEY,
    Emp_Name         varchar(30)  NOT NULL,
    Category         varchar(30),
    Designation      varchar(50)  NOT NULL,
    Department       varchar(50)  DEFAULT '',
    PayScale         varchar(50),
    Address          varchar(35)  NOT NULL DEFAULT '',
    City             varchar(15),
    State            varchar(15),
    Contact_No1      varchar(15),
    Contact_No2      varchar(15),
    SeqNo            bigint,
    BasicPay         double precision,
    PP_Extra         double precision,
    GradePay         double precision,
    HRA              double precision,
    DOB              timestamp,
    DOJ              timestamp,
    DOR              timestamp,
    IsActive         varchar(1),
    SalaryAcNo       varchar(20),
    PAN_No           varchar(20)  DEFAULT '',
    EmpLevel         varchar(20)  DEFAULT '',
    IsGPFApplicable  varchar(1),
    isGPF_Per        smallint     DEFAULT 0,
    GPF_PER          double precision,
    GPF_Op_Bal       double precision,
    GPF_Ac_No        varchar(20),
    IsNPSApplicable  varchar(1)   DEFAULT 'N',
    IsGlobalDA       varchar(1),
    DA_Percentage    double precision,
    CCC              double precision DEFAULT 0,
    MngtContribution double precision DEFAULT 0
);

-- D.A. rate history. frmDAHistory, PayRollHeadsLib, ArrearLib.
CREATE TABLE PS_DAHistory (
    EffectiveYear  smallint NOT NULL,
    EffectiveMonth smallint NOT NULL,
    DARate         double precision,
    PRIMARY KEY (EffectiveYear, EffectiveMonth)
);

-- Fixed deduction per employee, pay rule, head and month. PayRollHeadsLib,
-- DatabaseLibrary.ClearEmployeeDetails.
CREATE TABLE PS_DeductionSetting (
    PayRuleID    varchar(50) NOT NULL,
    Emp_ID       bigint      NOT NULL,
    PayHeadID    varchar(50) NOT NULL,
    MonthNo      smallint    NOT NULL,
    PayHeadValue double precision,
    PRIMARY KEY (PayRuleID, Emp_ID, PayHeadID, MonthNo)
);

-- Date up to which a deduction runs. frmDeductionDtLimit, PayRollHeadsLib.
CREATE TABLE PS_DeductionDtLimit (
    Emp_ID    bigint      NOT NULL,
    PayRuleID varchar(50) NOT NULL,
    PayHeadID varchar(50) NOT NULL,
    DateLimit timestamp,
    PRIMARY KEY (Emp_ID, PayRuleID, PayHeadID)
);

-- Pay of each employee per month and head. DatabaseLibrary (MakePayHistoryOfEmployee,
-- RetrivePayFromPaybill), frmPayHistoryOfEmployee, ArrearLib, frmBonusBil.
CREATE TABLE PS_PayHistoryOfEmployee (
    Emp_ID  bigint      NOT NULL,
    P_Year  smallint    NOT NULL,
    P_Mon   smallint    NOT NULL,
    PayHead varchar(50) NOT NULL,
    PayAmt  double precision
);

-------------------------------------------------------------------------------------------------
-- Pay rules and pay bills
-------------------------------------------------------------------------------------------------

-- Pay rules. frmPayRuleCreation, frmPayBill and the forms listing pay rules.
CREATE TABLE PS_PayRule (
    PayRuleID        varchar(50) NOT NULL PRIMARY KEY,
    EffectiveDate    timestamp,
    PayBillTitle     varchar(255),
    IsActive         varchar(1),
    IsGPFFeature     varchar(1),
    GFPHead          varchar(50),
    LoanRecoveryHead varchar(50),
    TDSDeductionHead varchar(50),
    NetAmountHead    varchar(50)
);

-- Pay heads of a pay rule. PHHeadType e.g. 'NI_', 'ND_', 'NS_', 'NV_', 'NJ_', 'SB_', 'S__'.
-- frmPayRuleCreation, frmPayBill, PayRollHeadsLib, GPFLibrary, frmDeductionDtLimit, frmDeductionSlip.
CREATE TABLE PS_PayRule_PayHeads (
    PayRuleID              varchar(50) NOT NULL,
    PayHeadID              varchar(50) NOT NULL,
    PH_Title               varchar(100),
    PH_SeqNo               smallint,
    IsPrintInPayBill       varchar(1),
    IsPrintHeadTotal       varchar(1),
    IsRoundOff             varchar(1),
    IsEffectedOnAttendance varchar(1),
    ColumnWidth            bigint,
    PHHeadType             varchar(3),
    Expression             text,
    PRIMARY KEY (PayRuleID, PayHeadID)
);

-- Employees under a pay rule. frmEmployeesInPayRule, frmPayBill, frmPayRuleCreation,
-- frmDeductionSlip, DatabaseLibrary, frmDeveloperPanel.
CREATE TABLE PS_PayRule_Employee (
    PayRuleID varchar(50) NOT NULL,
    Emp_ID    bigint      NOT NULL,
    SeqNo     bigint,
    PRIMARY KEY (PayRuleID, Emp_ID)
);

-- Settings per pay rule. DatabaseLibrary.Get/SetPayRuleEnvironment.
CREATE TABLE PS_PayRuleEnv (
    PayRuleID varchar(50) NOT NULL,
    Env_Field varchar(50) NOT NULL,
    Env_Value varchar(255),
    PRIMARY KEY (PayRuleID, Env_Field)
);

-- Pay bills. frmPayBill, frmPayBillSummary, FrmPayBillStatement, frmDeptPaySummary, the transfer
-- lists, PayRollHeadsLib, GPFLibrary, DatabaseLibrary.
CREATE TABLE PS_PayBill (
    PayBillID        varchar(50) NOT NULL PRIMARY KEY,
    PayRuleID        varchar(50),
    P_Year           smallint,
    P_Mon            smallint,
    PayBillTitle     varchar(255),
    BillNote         varchar(255),
    GFPHead          varchar(50),
    LoanRecoveryHead varchar(50),
    TDSDeductionHead varchar(50),
    NetAmountHead    varchar(50)
);

-- Amount of each head per employee in a pay bill. frmPayBill, PayRollHeadsLib, GPFLibrary,
-- FrmPayBillStatement, frmDeptPaySummary, frmPaySlip, frmSalaryStatement, frmDetailPayBillRegister,
-- frmDeveloperPanel, DatabaseLibrary.
CREATE TABLE PS_PayBillDetails (
    PayBillID varchar(50) NOT NULL,
    P_Year    smallint    NOT NULL,
    P_Mon     smallint    NOT NULL,
    Emp_ID    bigint      NOT NULL,
    PayHead   varchar(50) NOT NULL,
    PayAmt    double precision
);

-- Employees of a pay bill with their attendance (also the attendance read by
-- DatabaseLibrary.GetDaysPresent/GetAttendanceFactor; PayBillID 'ForNewBill' before a bill is made).
-- frmPayBill, frmPayBillSummary, GPFLibrary, PayRollHeadsLib, the slips and transfer lists.
CREATE TABLE PS_PayBillEmpDetails (
    EmpID       bigint      NOT NULL,
    P_Year      smallint    NOT NULL,
    P_Mon       smallint    NOT NULL,
    PayBillID   varchar(50) NOT NULL,
    SeqNo       bigint,
    DaysInMonth smallint,
    DaysPresent smallint
);

-- Copy of the pay rule's heads kept with a pay bill. frmPayBill, frmPayBillSummary, frmPaySlip,
-- frmSalaryStatement, frmDetailPayBillRegister, frmDeptPaySummary, FrmPayBillStatement, DatabaseLibrary.
-- PH_SeqNo is text here (ordered as numbers): frmPaySlip and frmSalaryStatement put it in a UNION
-- with the text literals '101' ... '105', which PostgreSQL matches only with a text column.
CREATE TABLE PS_PayBillHeadDetails (
    PayBillID              varchar(50) NOT NULL,
    PayHeadID              varchar(50) NOT NULL,
    PH_Title               varchar(100),
    PH_SeqNo               varchar(5) COLLATE SeqNoOrder,
    IsPrintInPayBill       varchar(1),
    IsPrintHeadTotal       varchar(1),
    IsRoundOff             varchar(1),
    IsEffectedOnAttendance varchar(1),
    ColumnWidth            bigint,
    PHHeadType             varchar(3),
    Expression             text,
    PRIMARY KEY (PayBillID, PayHeadID)
);

-- Text values of blank-type heads in a pay bill. frmPayBill, PayRollHeadsLib.
CREATE TABLE PS_PayBillBlankHeads (
    PayBillID varchar(50) NOT NULL,
    P_Year    smallint    NOT NULL,
    P_Mon     smallint    NOT NULL,
    Emp_ID    bigint      NOT NULL,
    PayHead   varchar(50) NOT NULL,
    HeadValue varchar(255)
);

-------------------------------------------------------------------------------------------------
-- Arrear bills
-------------------------------------------------------------------------------------------------

-- Arrear bill formats. frmArrearBillSetting, frmArrearBill.
CREATE TABLE PS_ArrearSettingHead (
    ArrearFormatID   varchar(50) NOT NULL PRIMARY KEY,
    ArrearBillTitle  varchar(255),
    IsActive         varchar(1),
    NetAmtHeadID     varchar(50),
    DistIncomeTaxHID varchar(50),
    DistGPFHID       varchar(50),
    DistCashHID      varchar(50),
    DistEduCess      varchar(50),
    DistTotTax       varchar(50),
    DistEPF          varchar(50),
    DistNPS          varchar(50)
);

-- Heads of an arrear format; Due_Drawn 'Due' or 'Drawn'. frmArrearBillSetting, frmArrearBill, ArrearLib.
CREATE TABLE PS_ArrearBillSetting (
    ArrearFormatID         varchar(50) NOT NULL,
    PayHeadID              varchar(50) NOT NULL,
    PH_Title               varchar(100),
    PH_SeqNo               smallint,
    IsPrintInPayBill       varchar(1),
    IsPrintHeadTotal       varchar(1),
    IsRoundOff             varchar(1),
    IsEffectedOnAttendance varchar(1),
    ColumnWidth            bigint,
    PHHeadType             varchar(3),
    Due_Drawn              varchar(10),
    Expression             text
);

-- Arrear bills. frmArrearBill, ArrearLib, PayRollHeadsLib, the arrear transfer lists.
CREATE TABLE PS_ArrearBillHead (
    ArrearBillID   varchar(50) NOT NULL PRIMARY KEY,
    ArrearFormatID varchar(50),
    BillFromMonth  smallint,
    BillFromYear   smallint,
    BillToMonth    smallint,
    BillToYear     smallint,
    BillTitle      varchar(255),
    GPFFromMonth   smallint,
    GPFFromYear    smallint,
    GPFToMonth     smallint,
    GPFToYear      smallint,
    PostedComments varchar(255),
    PostOnMonth    smallint,
    PostOnYear     smallint,
    FootNote       varchar(255),
    DueAsPerMonth  smallint,
    DueAsPerYear   smallint
);

-- Amounts of an arrear bill per employee, month and head. frmArrearBill, the arrear transfer lists.
CREATE TABLE PS_ArrearBillDetails (
    ArrearBillID varchar(50) NOT NULL,
    Emp_ID       bigint      NOT NULL,
    SeqNo        bigint,
    P_Year       smallint,
    P_Mon        smallint,
    PayHead      varchar(50) NOT NULL,
    PayAmt       double precision,
    Due_Drawn    varchar(10)
);

-- Copy of the format's heads kept with an arrear bill. frmArrearBill, ArrearLib.
CREATE TABLE PS_ArrearBillOldSetting (
    ArrearBillID           varchar(50) NOT NULL,
    PayHeadID              varchar(50) NOT NULL,
    PH_Title               varchar(100),
    PH_SeqNo               smallint,
    IsPrintInPayBill       varchar(1),
    IsPrintHeadTotal       varchar(1),
    IsRoundOff             varchar(1),
    IsEffectedOnAttendance varchar(1),
    ColumnWidth            bigint,
    PHHeadType             varchar(3),
    Expression             text,
    Due_Drawn              varchar(10)
);

-- Copy of the format's distribution heads kept with an arrear bill. frmArrearBill, ArrearLib.
CREATE TABLE PS_ArrearSettingOldHeads (
    ArrearBillID     varchar(50) NOT NULL PRIMARY KEY,
    ArrearBillTitle  varchar(255),
    NetAmtHeadID     varchar(50),
    DistIncomeTaxHID varchar(50),
    DistGPFHID       varchar(50),
    DistCashHID      varchar(50),
    DistEduCess      varchar(50),
    DistTotTax       varchar(50),
    DistEPF          varchar(50),
    DistNPS          varchar(50)
);

-- Blank-type head values of an arrear bill (only deleted by the code; columns as PS_PayBillBlankHeads).
-- frmArrearBill, DatabaseLibrary.ClearBillTransaction.
CREATE TABLE PS_ArrearBillBlankHeads (
    ArrearBillID varchar(50) NOT NULL,
    P_Year       smallint,
    P_Mon        smallint,
    Emp_ID       bigint,
    PayHead      varchar(50),
    HeadValue    varchar(255)
);

-- Amounts of the other distribution heads of an arrear or bonus bill (ArrearBillID holds the bonus
-- bill ID for bonus bills). frmArrearBill, frmBonusBil, ArrearLib.
CREATE TABLE PS_ArearRestDistField (
    ArrearBillID varchar(50) NOT NULL,
    Emp_ID       bigint      NOT NULL,
    DistHeadID   varchar(50) NOT NULL,
    PayAmt       double precision
);

-------------------------------------------------------------------------------------------------
-- Bonus bills
-------------------------------------------------------------------------------------------------

-- Bonus bill formats. frmBonusBillSetting, frmBonusBil.
CREATE TABLE PS_BonusSettingHead (
    BonusFormatID    varchar(50) NOT NULL PRIMARY KEY,
    BonusBillTitle   varchar(255),
    IsActive         varchar(1),
    NetAmtHeadID     varchar(50),
    DistIncomeTaxHID varchar(50),
    DistGPFHID       varchar(50),
    DistCashHID      varchar(50),
    DistEduCess      varchar(50),
    DistTotTax       varchar(50),
    DistEPF          varchar(50),
    DistNPS          varchar(50)
);

-- Heads of a bonus format. frmBonusBillSetting, frmBonusBil, BonusLib.
CREATE TABLE PS_BonusBillSetting (
    BonusFormatID          varchar(50) NOT NULL,
    PayHeadID              varchar(50) NOT NULL,
    PH_Title               varchar(100),
    PH_SeqNo               smallint,
    IsPrintInPayBill       varchar(1),
    IsPrintHeadTotal       varchar(1),
    IsRoundOff             varchar(1),
    IsEffectedOnAttendance varchar(1),
    ColumnWidth            bigint,
    PHHeadType             varchar(3),
    Expression             text,
    PRIMARY KEY (BonusFormatID, PayHeadID)
);

-- Bonus bills. frmBonusBil, BonusLib, the bonus transfer lists.
CREATE TABLE PS_BonusBillHead (
    BonusBillID    varchar(50) NOT NULL PRIMARY KEY,
    BonusFormatID  varchar(50),
    BonusMonth     smallint,
    BonusYear      smallint,
    BillTitle      varchar(255),
    PostedComments varchar(255),
    PostOnMonth    smallint,
    PostOnYear     smallint,
    FootNote       varchar(255)
);

-- Amounts of a bonus bill per employee and head. frmBonusBil, BonusLib, the bonus transfer lists.
CREATE TABLE PS_BonusBillDetails (
    BonusBillID varchar(50) NOT NULL,
    Emp_ID      bigint      NOT NULL,
    SeqNo       bigint,
    PayHead     varchar(50) NOT NULL,
    PayAmt      double precision
);

-- Copy of the format's heads kept with a bonus bill. frmBonusBil, BonusLib.
CREATE TABLE PS_BonusBillOldSetting (
    BonusBillID            varchar(50) NOT NULL,
    PayHeadID              varchar(50) NOT NULL,
    PH_Title               varchar(100),
    PH_SeqNo               smallint,
    IsPrintInPayBill       varchar(1),
    IsPrintHeadTotal       varchar(1),
    IsRoundOff             varchar(1),
    IsEffectedOnAttendance varchar(1),
    ColumnWidth            bigint,
    PHHeadType             varchar(3),
    Expression             text,
    PRIMARY KEY (BonusBillID, PayHeadID)
);

-- Copy of the format's distribution heads kept with a bonus bill. frmBonusBil, BonusLib.
CREATE TABLE PS_BonusSettingOldHeads (
    BonusBillID      varchar(50) NOT NULL PRIMARY KEY,
    BonusBillTitle   varchar(255),
    NetAmtHeadID     varchar(50),
    DistIncomeTaxHID varchar(50),
    DistGPFHID       varchar(50),
    DistCashHID      varchar(50),
    DistEduCess      varchar(50),
    DistTotTax       varchar(50),
    DistEPF          varchar(50),
    DistNPS          varchar(50)
);

-- Blank-type head values of a bonus bill (only deleted by the code). frmBonusBil,
-- DatabaseLibrary.ClearBillTransaction.
CREATE TABLE PS_BonusBillBlankHeads (
    BonusBillID varchar(50) NOT NULL,
    Emp_ID      bigint,
    PayHead     varchar(50),
    HeadValue   varchar(255)
);

-------------------------------------------------------------------------------------------------
-- Amounts posted from bills (ReferenceID = the bill's ID)
-------------------------------------------------------------------------------------------------

-- frmArrearBill, frmBonusBil, ArrearLib, GPFLibrary, frmPaySlip, frmSalaryStatement.
CREATE TABLE PS_GPFPostedAmount (
    ReferenceID varchar(50) NOT NULL,
    EmpID       bigint      NOT NULL,
    P_Year      smallint,
    P_Mon       smallint,
    Amount      double precision,
    Comments    varchar(255)
);

-- frmArrearBill, frmBonusBil, ArrearLib, frmPaySlip, frmSalaryStatement.
CREATE TABLE PS_CashPostedAmount (
    ReferenceID varchar(50) NOT NULL,
    EmpID       bigint      NOT NULL,
    P_Year      smallint,
    P_Mon       smallint,
    Amount      double precision,
    Comments    varchar(255)
);

-- frmArrearBill, frmBonusBil, ArrearLib, frmPaySlip, frmSalaryStatement.
CREATE TABLE PS_IncomeTaxPostedAmt (
    ReferenceID varchar(50) NOT NULL,
    EmpID       bigint      NOT NULL,
    P_Year      smallint,
    P_Mon       smallint,
    Amount      double precision,
    Comments    varchar(255)
);

-- frmArrearBill, frmBonusBil, ArrearLib, frmPaySlip, frmSalaryStatement.
CREATE TABLE PS_NPSPostedAmount (
    ReferenceID varchar(50) NOT NULL,
    EmpID       bigint      NOT NULL,
    P_Year      smallint,
    P_Mon       smallint,
    Amount      double precision,
    Comments    varchar(255)
);

-- HeadDesc names the deduction head. frmArrearBill, frmBonusBil, ArrearLib, frmPaySlip,
-- frmSalaryStatement.
CREATE TABLE PS_DeductionPostedAmount (
    ReferenceID varchar(50) NOT NULL,
    EmpID       bigint      NOT NULL,
    P_Year      smallint,
    P_Mon       smallint,
    HeadDesc    varchar(100),
    Amount      double precision,
    Comments    varchar(255)
);

-------------------------------------------------------------------------------------------------
-- G.P.F.
-------------------------------------------------------------------------------------------------

-- G.P.F. register rules. frmGPFRuleCreation, frmGPFRegister, frmFooterSettingGPFRegister.
CREATE TABLE PS_GPFRule (
    GPFRuleID varchar(50) NOT NULL PRIMARY KEY,
    GPFTitle  varchar(255),
    IsActive  varchar(1)
);

-- Heads of a G.P.F. rule. frmGPFRuleCreation, frmGPFRegister, GPFLibrary.
CREATE TABLE PS_GPFRule_GPFHeads (
    GPFRuleID            varchar(50) NOT NULL,
    GPFHeadID            varchar(50) NOT NULL,
    GPFHead_Title        varchar(100),
    GPFHead_SeqNo        smallint,
    IsPrintInGPGRegister varchar(1),
    IsPrintHeadTotal     varchar(1),
    IsRoundOff           varchar(1),
    ColumnWidth          bigint,
    Expression           text,
    PRIMARY KEY (GPFRuleID, GPFHeadID)
);

-- Footer heads of a G.P.F. rule. frmFooterSettingGPFRegister, frmGPFRegister, GPFHeadFootSettingLib.
CREATE TABLE PS_GPFFooterHeadSetting (
    GPFRuleID            varchar(50) NOT NULL,
    GPFFooterHeadID      varchar(50) NOT NULL,
    GPFFooterHead_Title  varchar(100),
    GPFFooterHead_SeqNo  smallint,
    IsPrintInGPGRegister varchar(1),
    ColumnAllignment     varchar(20),
    ColumnWidth          bigint,
    Expression           text,
    PRIMARY KEY (GPFRuleID, GPFFooterHeadID)
);

-- Blank-type head values of the G.P.F. register. frmGPFRegister, GPFLibrary.
CREATE TABLE PS_GPFRegisterBlankHeads (
    GPFRuleID varchar(50) NOT NULL,
    Emp_ID    bigint      NOT NULL,
    P_Year    smallint    NOT NULL,
    P_Mon     smallint    NOT NULL,
    GPFHead   varchar(50) NOT NULL,
    HeadValue varchar(255)
);

-- Blank-type footer values of the G.P.F. register per year. frmGPFRegister, GPFHeadFootSettingLib.
CREATE TABLE PS_GPFFooterBlankHeads (
    GPFRuleID varchar(50) NOT NULL,
    Emp_ID    bigint      NOT NULL,
    YearCode  smallint    NOT NULL,
    GPFHead   varchar(50) NOT NULL,
    HeadValue varchar(255)
);

-- G.P.F. interest rate from a date on. GPFLibrary.
CREATE TABLE PS_GPFInterestSetting (
    EffectiveYear   timestamp NOT NULL PRIMARY KEY,
    GPFInterestRate double precision
);

-- Interest adjustment per employee and year. frmGPFInterestAdjustment, GPFLibrary.
CREATE TABLE PS_GPFInterestAdjustment (
    Emp_ID         bigint   NOT NULL,
    AdjustedYear   smallint NOT NULL,
    AdjustedAmount double precision,
    Description    varchar(255),
    PRIMARY KEY (Emp_ID, AdjustedYear)
);

-- Final G.P.F. payment per employee. frmGPFFinalPayment, GPFLibrary.
CREATE TABLE PS_GPFFinalPayment (
    Emp_ID      bigint NOT NULL PRIMARY KEY,
    PayDate     timestamp,
    PayAmount   double precision,
    Description varchar(255)
);

-- Loans on G.P.F. frmLoanOnGPF, GPFLibrary.
CREATE TABLE PS_LoanOnGPF (
    Emp_ID      bigint NOT NULL,
    LoanDate    timestamp,
    LoanAmount  double precision,
    Description varchar(255)
);

-- Recoveries of G.P.F. loans. frmLoanRecoveryOfGPF, GPFLibrary.
CREATE TABLE PS_LoanRecoveryOfGPF (
    Emp_ID         bigint NOT NULL,
    RecoveryDate   timestamp,
    RecoveryAmount double precision,
    Description    varchar(255)
);

-- G.P.F. chalans. GPFLibrary, DatabaseLibrary.ClearBillTransaction.
CREATE TABLE PS_ChalanGPF (
    SessionYear smallint    NOT NULL,
    ChalanNo    varchar(50) NOT NULL,
    ChalanDate  timestamp,
    GPFAcHeadNo varchar(50),
    PRIMARY KEY (SessionYear, ChalanNo)
);

-- Bills (pay bill IDs start with "PAY") paid by a chalan. GPFLibrary, DatabaseLibrary.
CREATE TABLE PS_ChalanGPF_BillReference (
    SessionYear     smallint    NOT NULL,
    ChalanNo        varchar(50) NOT NULL,
    BillReferenceID varchar(50) NOT NULL
);

-------------------------------------------------------------------------------------------------
-- N.P.S.
-------------------------------------------------------------------------------------------------

-- N.P.S. contributions due before joining pay bills; PaidWithBillId '' until a pay bill pays them.
-- PayRollHeadsLib, frmPayBill, frmDeveloperPanel, frmNPSBallenceReportAll.
CREATE TABLE NPS_PreDetails (
    EmpId          bigint      NOT NULL,
    BalMon         smallint    NOT NULL,
    BalYear        smallint    NOT NULL,
    BasicPay       double precision,
    DA             double precision,
    PaidWithBillId varchar(50) NOT NULL DEFAULT '',
    PRIMARY KEY (EmpId, BalYear, BalMon)
);

-------------------------------------------------------------------------------------------------
-- First rows of a new installation
-------------------------------------------------------------------------------------------------

INSERT INTO P_Duel (Dummy) VALUES ('X');

-- Settings for all users ('**'). Trans_LT ("2000") and Admin_Lock_Date ("01-Apr-2000") are stored
-- encrypted with Encrypt_v1, as frmMenu decrypts them; with Trans_LT 2000 frmMenu's working-year
-- check keeps the menus disabled, as it does without a licence. PR_RP2_* are frmPrintPayBill1's
-- margins and page length (hundredths of an inch).
INSERT INTO P_EnvironmentSetup (U_ID, FieldDetail, FieldValue) VALUES
    ('**', 'Cur_Date_Policy', 'Automatic'),
    ('**', 'Cur_Date',        '01-Apr-2000'),
    ('**', 'VoucherDtPolicy', 'Automatic'),
    ('**', 'VoucherNoPolicy', 'Automatic'),
    ('**', 'Trans_LT',        '0020002900100017'),
    ('**', 'DA_Percentage',   '0'),
    ('**', 'Admin_Lock_Date', '00220028000D0066005E004700110071007A00610068'),
    ('**', 'PR_RP2_LM',       '50'),
    ('**', 'PR_RP2_TM',       '50'),
    ('**', 'PR_RP2_PL',       '1100');

-- Settings per user, read by frmMenu for the user logged in (frmUserCreation copies ADMIN's rows to
-- each new user).
INSERT INTO P_EnvironmentSetup (U_ID, FieldDetail, FieldValue) VALUES
    ('ADMIN', 'Desc_Img_File', ''),
    ('ADMIN', 'Desc_Img_XX',   '332'),
    ('ADMIN', 'Desc_Img_YY',   '151'),
    ('ADMIN', 'ShowPrintPrev', 'Y'),
    ('ADMIN', 'ShowCoverPage', 'N');

-- The administrator; password "a" stored with Encrypt_v1 (frmDeveloperPanel resets it to the same).
INSERT INTO P_User (U_ID, U_Name, U_Type, Password, Active) VALUES
    ('ADMIN', 'Administrator', 'A', '0073', 'Y');

-- Services with the numbers the code checks (MDIParent1.BlockUnauthorisedServices, PermissionOnCCC).
INSERT INTO P_Services (ServiceNo, ServiceName, DefaultPermission, AddNew, Mod, Del, Disp, Prn, PrnDupt) VALUES
    (130,  'Image Management',               '1', 'Y', 'Y', 'X', 'X', 'X', 'X'),
    (460,  'Environment Setting',            '0', 'X', 'Y', 'X', 'X', 'X', 'X'),
    (500,  'Backup Database',                '0', 'X', 'X', 'X', 'X', 'X', 'X'),
    (510,  'Restore Database',               '0', 'X', 'X', 'X', 'X', 'X', 'X'),
    (520,  'Connection To Database Server',  '0', 'X', 'X', 'X', 'X', 'X', 'X'),
    (600,  'Pay Rule Creation',              '1', 'Y', 'Y', 'Y', 'Y', 'X', 'X'),
    (610,  'Arrear Bill Setting',            '1', 'Y', 'Y', 'Y', 'Y', 'X', 'X'),
    (620,  'Bonus Bill Setting',             '1', 'Y', 'Y', 'Y', 'Y', 'X', 'X'),
    (630,  'GPF Rule Creation',              '1', 'Y', 'Y', 'Y', 'Y', 'X', 'X'),
    (700,  'GPF Footer Heads Setting',       '1', 'Y', 'Y', 'Y', 'Y', 'X', 'X'),
    (710,  'GPF Interest Rate Setting',      '1', 'Y', 'Y', 'Y', 'Y', 'X', 'X'),
    (800,  'Employee Designation Creation',  '1', 'Y', 'Y', 'Y', 'Y', 'X', 'X'),
    (810,  'Employee Profile',               '1', 'Y', 'Y', 'Y', 'Y', 'X', 'X'),
    (820,  'Set Employee Under Pay Rule',    '1', 'Y', 'Y', 'Y', 'Y', 'X', 'X'),
    (825,  'Pay Band And HRA Setting',       '1', 'Y', 'Y', 'Y', 'Y', 'X', 'X'),
    (830,  'Increment In Basic Pay',         '1', 'Y', 'Y', 'Y', 'Y', 'X', 'X'),
    (900,  'Post Amount To GPF A/c',         '1', 'Y', 'Y', 'Y', 'Y', 'X', 'X'),
    (910,  'Post Amount To Personal A/c',    '1', 'Y', 'Y', 'Y', 'Y', 'Y', 'Y'),
    (911,  'Post Amount To Income Tax',      '1', 'Y', 'Y', 'Y', 'Y', 'X', 'X'),
    (912,  'Post Amount To Deductions',      '1', 'Y', 'Y', 'Y', 'Y', 'X', 'X'),
    (920,  'Deduction Setting',              '1', 'Y', 'Y', 'Y', 'Y', 'X', 'X'),
    (930,  'Pay Bill',                       '1', 'Y', 'Y', 'Y', 'Y', 'Y', 'Y'),
    (940,  'Arrear Bill',                    '1', 'Y', 'Y', 'Y', 'Y', 'Y', 'Y'),
    (950,  'Bonus Bill',                     '1', 'Y', 'Y', 'Y', 'Y', 'Y', 'Y'),
    (960,  'G. P. F. Details',               '1', 'Y', 'Y', 'Y', 'Y', 'Y', 'Y'),
    (961,  'Chalan Entry',                   '1', 'Y', 'Y', 'Y', 'Y', 'X', 'X'),
    (1000, 'Loan On G. P. F.',               '1', 'Y', 'Y', 'Y', 'Y', 'X', 'X'),
    (1010, 'Recovery of Loan',               '1', 'Y', 'Y', 'Y', 'Y', 'X', 'X'),
    (1020, 'Detail Pay Bill Register',       '1', 'X', 'X', 'X', 'Y', 'Y', 'Y'),
    (1030, 'Month Wise Pay (Summary)',       '1', 'X', 'X', 'X', 'Y', 'Y', 'Y'),
    (1040, 'Salary Statement',               '1', 'X', 'X', 'X', 'Y', 'Y', 'Y'),
    (1050, 'Pay Slip',                       '1', 'X', 'X', 'X', 'Y', 'Y', 'Y'),
    (1060, 'G. P. F. Slip',                  '1', 'X', 'X', 'X', 'Y', 'Y', 'Y'),
    (1070, 'Form-80',                        '1', 'X', 'X', 'X', 'Y', 'Y', 'Y'),
    (1080, 'List of Employee',               '1', 'X', 'X', 'X', 'Y', 'Y', 'Y'),
    (1090, 'Deduction Slip',                 '1', 'X', 'X', 'X', 'Y', 'Y', 'Y'),
    (1100, 'Transfer List',                  '1', 'X', 'X', 'X', 'Y', 'Y', 'Y');

-- ADMIN passes every service without these rows (the code skips the checks for ADMIN); they are
-- the rights frmUserCreation would give a new user, all allowed.
INSERT INTO P_ServiceAuthentication (ServiceNo, U_ID, Allowed, AddNew, Mod, Del, Disp, Prn, PrnDupt)
    SELECT ServiceNo, 'ADMIN', '1', AddNew, Mod, Del, Disp, Prn, PrnDupt FROM P_Services;

-- Report font and column width ratio (printed width = grid width in twips / ratio) for each report
-- the code sets up; the reports convert these to Byte/Integer and fail on an empty value.
INSERT INTO P_PrintSetupEnvironment (SetupFor, FieldDetail, FieldValue)
    SELECT r.SetupFor, f.FieldDetail, f.FieldValue
    FROM (VALUES ('Detail Pay Bill'), ('Detail Pay Bill Resister'), ('G.P.F. Register'),
                 ('Pay Bill Month Wise Report'), ('Pay Bill Month Wise Detail Report'),
                 ('Arrear Bill'), ('Bonus Bill'), ('Salaray Statement'), ('Form_80'),
                 ('GPF_Slip'), ('Pay_Slip'), ('Deduction Slip'), ('TransferList'),
                 ('TransferList:NetAmt'), ('TransferArrear:NetAmt'), ('TransferBonus:NetAmt'),
                 ('TransferListDeduction')) AS r (SetupFor)
    CROSS JOIN (VALUES ('Normal_Font_Size', '10'), ('Width_Ratio_Col', '15'),
                       ('Normal_Font_Face', 'Verdana')) AS f (FieldDetail, FieldValue);
