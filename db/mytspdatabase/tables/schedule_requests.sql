-- Change requests of a channel-day a company sends the TV station (003 ScheduleReplace_* /
-- ScheduleRequests_*: web API ScheduleRequests/*): schr_what 0 = replacements, 1 = inventory;
-- schr_json the request as clsScheduleReplace / clsScheduleInventory JSON in the client's marker
-- encoding (*curlyo* ...); schr_email_date the ticks the TV station was e-mailed (0 = not yet).
CREATE TABLE tblScheduleRequests (
    schr_id int IDENTITY(1,1) PRIMARY KEY,
    schr_cy_id int NOT NULL,
    schr_u_id int NOT NULL,
    schr_date bigint NOT NULL,
    schr_ch_id int NOT NULL,
    schr_what int NOT NULL DEFAULT 0,
    schr_json ntext NOT NULL DEFAULT '',
    schr_email_date bigint NOT NULL DEFAULT 0,
    schr_cr_date datetime DEFAULT (getdate()),
    schr_md_date datetime DEFAULT (getdate())
);
CREATE UNIQUE INDEX ix_tblScheduleRequests ON tblScheduleRequests (schr_cy_id, schr_date, schr_ch_id, schr_what);
-- The sold-out programmes of a channel-day (what P: free seconds so_delta) and the spots a company
-- put in them (what S, ParentID the programme's ID): 003 Schedule_GetInventory_API,
-- ScheduleInventory_InsertSpot_API, ScheduleInventory_DeleteSpot_API.
CREATE TABLE tblScheduleInventory (
    inv_id int IDENTITY(1,1) PRIMARY KEY,
    what varchar(1) NOT NULL DEFAULT 'P',
    ParentID varchar(40) NOT NULL DEFAULT '',
    so_ch_id int NOT NULL,
    so_date bigint NOT NULL,
    so_cy_id int NOT NULL DEFAULT 0,
    so_dpp_ID varchar(60) NOT NULL DEFAULT '',
    so_dpp_prog nvarchar(200) NOT NULL DEFAULT '',
    so_dpphmin varchar(10) NOT NULL DEFAULT '',
    so_dpphmax varchar(10) NOT NULL DEFAULT '',
    so_dpp_hmin bigint NOT NULL DEFAULT 0,
    so_delta int NOT NULL DEFAULT 0,
    so_Timeband varchar(20) NOT NULL DEFAULT '',
    so_status int NOT NULL DEFAULT 0,
    so_id bigint NOT NULL DEFAULT 0,
    dpp_ispremium int NOT NULL DEFAULT 0,
    cm_spname nvarchar(200) NOT NULL DEFAULT '',
    cm_splg int NOT NULL DEFAULT 0,
    cl_name nvarchar(200) NOT NULL DEFAULT '',
    pr_name nvarchar(200) NOT NULL DEFAULT '',
    ag_name nvarchar(200) NOT NULL DEFAULT '',
    cm_istail int NOT NULL DEFAULT 0,
    inv_as_special_type int NOT NULL DEFAULT 0,
    inv_ct_nr int NOT NULL DEFAULT 0,
    cm_tandem_ID varchar(60) NOT NULL DEFAULT '',
    inv_fromShedule bit NOT NULL DEFAULT 0,
    inv_cm_dp_ID varchar(60) NOT NULL DEFAULT '',
    inv_cm_ID varchar(60) NOT NULL DEFAULT '',
    inv_u_id int NOT NULL DEFAULT 0
);
-- The e-mail addresses a user sends a media group's schedule requests to (003 forEmails:
-- Email/CheckEmail, Email/SaveEmail), offered in frmScheduleTextForEmail's To / CC.
CREATE TABLE tblEmails (
    email_id int IDENTITY(1,1) PRIMARY KEY,
    email_u_id int NOT NULL,
    email_m_id int NOT NULL,
    email_email varchar(200) NOT NULL,
    email_cr_date datetime DEFAULT (getdate())
);
