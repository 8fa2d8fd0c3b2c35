-- MyTSp's copies of what stations push through the web API (stubs/WebApi/Routes.Push.vb; 003 clsMyTSP_push):
-- deal premiums and program inventory. Ids are the station's, prefixed with its UniqueID ("7|id").
CREATE TABLE tblDealPremium (
    premium_ID bigint IDENTITY(1,1) PRIMARY KEY,
    dv_ID varchar(60) NOT NULL,
    dv_de_ID varchar(60),
    de_ch_ID varchar(60),
    de_cy_ID varchar(60),
    cy_MyTSp_link_id int,
    dv_v1 decimal(18,4),
    dv_value1 decimal(18,4),
    dv_md_date datetime,
    premium_md_date datetime
);
CREATE UNIQUE INDEX IX_tblDealPremium_dv_ID ON tblDealPremium (dv_ID);
-- so_dateticks: dpp_date as DateTime ticks; so_deleted: marked deleted by the station.
CREATE TABLE tblScheduleInventory (
    so_ID bigint IDENTITY(1,1) PRIMARY KEY,
    so_dpp_ID varchar(60) NOT NULL,
    cy_MyTSp_link_id int,
    cy_ID varchar(60),
    ch_MyTSp_link_id int,
    ch_ID varchar(60),
    dpp_date datetime,
    so_dateticks bigint,
    dpp_prog nvarchar(200),
    dpphmin varchar(10),
    dpp_hmin bigint,
    dpphmax varchar(10),
    dpp_hmax bigint,
    ch_name varchar(100),
    dpp_ispremium int,
    dpp_ispremiumvalue decimal(18,4),
    dpb_timelimit int,
    cm_splg int,
    delta int,
    TimebandS varchar(20),
    TimebandE varchar(20),
    Timeband varchar(50),
    so_deleted bit NOT NULL DEFAULT 0,
    so_md_date datetime DEFAULT (getdate())
);
CREATE UNIQUE INDEX IX_tblScheduleInventory_dpp ON tblScheduleInventory (so_dpp_ID);
