-- 008_LibP, the user session of the sibling programs: database users and roles (sys_dbUsers, a role is a
-- row with dbu_isrole = 1 that users inherit from through dbu_pID), their password history, rights areas,
-- channel lists, salespeople and the company the newsletter names.
-- dbu_acc/dbu_acc2: rights for main/secondary channels, one 4-digit decimal group per area holding 8
-- base-3 digits (level 0 first): 0 denied, 1 granted, 2 inherited from the parent role.
-- dbu_channels: 0 all channels, 1 the user's list (sys_dbUsersCh), 2 inherited. dbu_auth: 1 database
-- password, 2 Active Directory, 3 either. dbu_status: 0 active, 1 locked, -1 disabled. dbu_isuser: 0 not a
-- user, 1 user, 2 system administrator. dbu_info1: birth date as ticks; dbu_info2: application versions.
CREATE TABLE sys_dbUsers (
    dbu_ID varchar(39) PRIMARY KEY,
    dbu_nume varchar(128) COLLATE NOCASE NOT NULL,
    dbu_functie varchar(128) DEFAULT '',
    dbu_Unume varchar(128) DEFAULT '',
    dbu_passw varchar(255) DEFAULT '',
    dbu_pass datetime DEFAULT (getdate()),
    dbu_change bit NOT NULL DEFAULT 0,
    dbu_acc varchar(500) DEFAULT '',
    dbu_acc2 varchar(500) DEFAULT '',
    dbu_channels int NOT NULL DEFAULT 0,
    dbu_isrole smallint NOT NULL DEFAULT 0,
    dbu_isuser smallint NOT NULL DEFAULT 1,
    dbu_status smallint NOT NULL DEFAULT 0,
    dbu_badcount smallint NOT NULL DEFAULT 0,
    dbu_auth int NOT NULL DEFAULT 1,
    dbu_useskin bit NOT NULL DEFAULT 0,
    dbu_defach varchar(39) DEFAULT '',
    dbu_info1 varchar(50) DEFAULT '',
    dbu_info2 varchar(128) DEFAULT '',
    dbu_pID varchar(39),
    dbu_phased int NOT NULL DEFAULT 1,
    dbu_cr_date datetime DEFAULT (getdate()),
    dbu_md_date datetime DEFAULT (getdate())
);
CREATE UNIQUE INDEX IX_sys_dbUsers_nume ON sys_dbUsers (dbu_nume);
CREATE TABLE sys_dbUsersP (dbu_ID varchar(39) NOT NULL, dbup_pass varchar(255), dbup_cr_date datetime DEFAULT (getdate()));
CREATE TABLE sys_dbRights (dbr_name varchar(100) NOT NULL, dbr_ord int NOT NULL, dbr_12 bit NOT NULL DEFAULT 0);
CREATE TABLE sys_dbUsersCh (uc_dbu_ID varchar(39) NOT NULL, uc_ch_ID int NOT NULL, uc_12 int NOT NULL DEFAULT 1);
CREATE TABLE tblSalesPers (sp_ID varchar(39) PRIMARY KEY, sp_name varchar(128), sp_email varchar(128), sp_dbu_ID varchar(39));
CREATE TABLE tblCompany (cy_ID int IDENTITY(1,1) PRIMARY KEY, cy_name varchar(200) NOT NULL, cy_status int NOT NULL DEFAULT 0);
