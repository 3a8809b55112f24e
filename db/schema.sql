-- The tables that the Indent module reads. Loading this file drops and creates them again.
DROP TABLE IF EXISTS Hospital, MultiHospital, Outlet, Users, UserOutlet, Module, Menu, UserMenu;

-- The hospital this installation runs for (one row).
CREATE TABLE Hospital (
    HospitalName VARCHAR(100) NOT NULL,
    HospitalAddress1 VARCHAR(100) NOT NULL DEFAULT '',
    HospitalAddress2 VARCHAR(100) NOT NULL DEFAULT '',
    HospitalAddress3 VARCHAR(100) NOT NULL DEFAULT '',
    HospitalAddress4 VARCHAR(100) NOT NULL DEFAULT '',
    CentralHospital TINYINT(1) NOT NULL DEFAULT 0,
    UserLoginValidityIntervel INT NOT NULL DEFAULT 20
);

-- The hospitals of a multi-hospital group.
CREATE TABLE MultiHospital (
    MH_CODE VARCHAR(10) PRIMARY KEY,
    MHC_DESC VARCHAR(100) NOT NULL,
    MultiAddress1 VARCHAR(100) NULL,
    MultiAddress2 VARCHAR(100) NULL,
    MultiAddress3 VARCHAR(100) NULL,
    MultiAddress4 VARCHAR(100) NULL
);

CREATE TABLE Outlet (
    OU_CODE VARCHAR(10) PRIMARY KEY,
    OUC_DESC VARCHAR(100) NOT NULL,
    MH_CODE VARCHAR(10) NOT NULL
);

-- MH_CODE is the user's own hospital, '' when none.
CREATE TABLE Users (
    USER_CODE VARCHAR(20) PRIMARY KEY,
    USER_NAME VARCHAR(50) NOT NULL,
    USER_REALNAME VARCHAR(100) NOT NULL DEFAULT '',
    DESIGNATION VARCHAR(50) NOT NULL DEFAULT '',
    USER_PASSWORD VARCHAR(50) NOT NULL,
    MH_CODE VARCHAR(10) NOT NULL DEFAULT ''
);

-- The outlets a user is marked for, per module.
CREATE TABLE UserOutlet (
    USER_CODE VARCHAR(20) NOT NULL,
    OU_CODE VARCHAR(10) NOT NULL,
    MODL_CODE VARCHAR(10) NOT NULL,
    PRIMARY KEY (USER_CODE, OU_CODE, MODL_CODE)
);

CREATE TABLE Module (
    MODL_CODE VARCHAR(10) PRIMARY KEY,
    MODL_NAME VARCHAR(100) NULL
);

-- MenuKind: MM side menu, TM top menu. MenuType: E entry, R report.
CREATE TABLE Menu (
    MenuId INT PRIMARY KEY,
    MenuName VARCHAR(100) NOT NULL,
    MenuUrl VARCHAR(200) NULL,
    MenuGroupId INT NOT NULL,
    MenuGroup VARCHAR(100) NOT NULL,
    ReportCode INT NOT NULL DEFAULT 0,
    Module VARCHAR(10) NOT NULL,
    MenuType CHAR(1) NOT NULL,
    MenuKind CHAR(2) NOT NULL,
    WMC_TOOLBUTTON CHAR(1) NOT NULL DEFAULT 'N'
);

-- The menus a user has rights for.
CREATE TABLE UserMenu (
    USER_CODE VARCHAR(20) NOT NULL,
    MenuId INT NOT NULL,
    PRIMARY KEY (USER_CODE, MenuId)
);
