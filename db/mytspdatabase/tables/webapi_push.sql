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
-- Pushed programs of tblScheduleInventory (schedule_requests.sql: what 'P', so_status -1 once the station
-- marked it deleted) are keyed by so_dpp_ID, and so_id is their own inv_id (the id the push marks deleted).
CREATE UNIQUE INDEX IX_tblScheduleInventory_pushed ON tblScheduleInventory (so_dpp_ID) WHERE what = 'P';
-- Links of MyTSp's companies, advertisers and campaigns (acl_table Company / Advertiser / Campaign, the
-- row's id acl_xxx) to a station's own ids (acl_link_id, "UniqueID|id", and name), per media group.
CREATE TABLE tblACCLinks (
    acl_ID int IDENTITY(1,1) PRIMARY KEY,
    acl_table varchar(20) NOT NULL,
    acl_MyTSpID int NOT NULL,
    acl_xxx int NOT NULL,
    acl_m_id int NOT NULL,
    acl_link_id varchar(60) NOT NULL,
    acl_link_name nvarchar(200) NOT NULL DEFAULT '',
    acl_md_date datetime DEFAULT (getdate())
);
CREATE UNIQUE INDEX IX_tblACCLinks ON tblACCLinks (acl_table, acl_m_id, acl_xxx);
