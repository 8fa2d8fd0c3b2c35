-- The station side of 003's clsMyTSP_push (the TV station's traffic data the push reads and sends to
-- the MyTSp web API), read by the procedures prcWebTS_ExtractMediaPlan_05_01, prcWebTS_ExtractDPIndex_01,
-- prcWebTS_ExtractDealPremium and prcSch_ViewProgramsListSoldOut. Channels are tblChannels rows; a
-- channel is pushed when its ch_MyTSp_link_id names the MyTSp channel (not 0). Days are DateTime ticks.
-- Times of day (cm_hmin/hmax, dpp_hmin/hmax, dpb_hour, cm_asrunh/asrunhe) are frames, 25 a second.

-- Spots of the station's media plans, one row per spot with the columns the push sends (MyTSpAPInetFobjects.Schedule);
-- MPdate, DPdate, mpMonthYear, DPtimeslot, DPbrhour, cmasrunh(e), MPtimeslot and Timeslot are filled by the push.
CREATE TABLE tblWebTS_Spots (
    cm_ID varchar(60) NOT NULL PRIMARY KEY,
    cm_hmin int NOT NULL DEFAULT 0,
    cm_hmax int NOT NULL DEFAULT 0,
    dpp_hmin int NOT NULL DEFAULT 0,
    dpp_hmax int NOT NULL DEFAULT 0,
    dpb_hour int NOT NULL DEFAULT 0,
    dpb_date bigint NOT NULL DEFAULT 0,
    cy_MyTSp_link_id int NOT NULL DEFAULT 0,
    ClientAlias nvarchar(200) NOT NULL DEFAULT '',
    webTSstatus int NOT NULL DEFAULT 0,
    dpi_webTSstatus int NOT NULL DEFAULT 0,
    cm_ct_nr int NOT NULL DEFAULT 0,
    ag_name nvarchar(200) NOT NULL DEFAULT '',
    cl_name nvarchar(200) NOT NULL DEFAULT '',
    pr_name nvarchar(200) NOT NULL DEFAULT '',
    MPspname nvarchar(200) NOT NULL DEFAULT '',
    MPsplg int NOT NULL DEFAULT 0,
    cm_date bigint NOT NULL DEFAULT 0,
    MPdate datetime NULL,
    DPtimeslot varchar(20) NOT NULL DEFAULT '',
    DPprogramul nvarchar(200) NOT NULL DEFAULT '',
    DPbreak varchar(20) NOT NULL DEFAULT '',
    DPbrhour varchar(20) NOT NULL DEFAULT '',
    cmasrunhe varchar(20) NOT NULL DEFAULT '',
    cm_asrunhe bigint NOT NULL DEFAULT 0,
    cmasrunh varchar(20) NOT NULL DEFAULT '',
    cm_asrunh bigint NOT NULL DEFAULT 0,
    MPtimeslot varchar(20) NOT NULL DEFAULT '',
    MPprogramul nvarchar(200) NOT NULL DEFAULT '',
    MPbreak varchar(20) NOT NULL DEFAULT '',
    cm_rtg decimal(18,4) NOT NULL DEFAULT 0,
    cm_grp decimal(18,4) NOT NULL DEFAULT 0,
    cm_rtgest decimal(18,4) NOT NULL DEFAULT 0,
    cm_grpest decimal(18,4) NOT NULL DEFAULT 0,
    cm_notes1 nvarchar(500) NOT NULL DEFAULT '',
    cm_notes2 nvarchar(500) NOT NULL DEFAULT '',
    typ_name nvarchar(100) NOT NULL DEFAULT '',
    typ_short varchar(20) NOT NULL DEFAULT '',
    DPdate datetime NULL,
    ch_ptstart bigint NOT NULL DEFAULT 0,
    ch_ptend bigint NOT NULL DEFAULT 0,
    dpb_offair bit NOT NULL DEFAULT 0,
    cm_tape varchar(100) NOT NULL DEFAULT '',
    InOut varchar(10) NOT NULL DEFAULT '',
    Timeband varchar(50) NOT NULL DEFAULT '',
    Price decimal(18,4) NOT NULL DEFAULT 0,
    PriceEstimat decimal(18,4) NOT NULL DEFAULT 0,
    PriceActEst decimal(18,4) NOT NULL DEFAULT 0,
    Currency varchar(5) NOT NULL DEFAULT '',
    Timeslot varchar(20) NOT NULL DEFAULT '',
    mpMonthYear varchar(50) NOT NULL DEFAULT '',
    tg_name nvarchar(100) NOT NULL DEFAULT '',
    ct_grpbuget1 decimal(18,4) NOT NULL DEFAULT 0,
    cm_ext_ID varchar(100) NOT NULL DEFAULT '',
    as_code varchar(10) NOT NULL DEFAULT '',
    as_TVDID varchar(100) NOT NULL DEFAULT '',
    broadcast_id varchar(100) NOT NULL DEFAULT '',
    cm_ch_ID varchar(60) NOT NULL DEFAULT '',
    cm_ct_ID varchar(60) NOT NULL DEFAULT '',
    cm_dp_ID varchar(60) NOT NULL DEFAULT '',
    cm_dp_pID varchar(60) NOT NULL DEFAULT '',
    cm_dp_IDa varchar(60) NOT NULL DEFAULT '',
    cm_dp_pIDa varchar(60) NOT NULL DEFAULT '',
    ct_cl_ID varchar(60) NOT NULL DEFAULT '',
    ct_ag_ID varchar(60) NOT NULL DEFAULT '',
    ct_pr_ID varchar(60) NOT NULL DEFAULT '',
    ct_de_ID varchar(60) NOT NULL DEFAULT '',
    ar_advertiser nvarchar(200) NOT NULL DEFAULT '',
    ar_brand nvarchar(200) NOT NULL DEFAULT '',
    ar_broadcast nvarchar(200) NOT NULL DEFAULT '',
    ar_campaign nvarchar(200) NOT NULL DEFAULT '',
    ar_model nvarchar(200) NOT NULL DEFAULT '',
    ar_length int NOT NULL DEFAULT 0,
    ar_pib int NOT NULL DEFAULT 0,
    ar_spib int NOT NULL DEFAULT 0,
    cm_md_date datetime NOT NULL DEFAULT (getdate()),
    DealCPPCor30 decimal(18,4) NOT NULL DEFAULT 0,
    PriceCor30 decimal(18,4) NOT NULL DEFAULT 0,
    DealCPPCor30woPremium decimal(18,4) NOT NULL DEFAULT 0,
    dpb_ispremium bit NOT NULL DEFAULT 0,
    dpb_ispremiumvalue decimal(18,4) NOT NULL DEFAULT 0,
    as_special_type int NOT NULL DEFAULT 0,
    cm_istail int NOT NULL DEFAULT 0,
    cm_tandem_ID varchar(60) NOT NULL DEFAULT '',
    cm_tdord int NOT NULL DEFAULT 0,
    dpb_cod varchar(50) NOT NULL DEFAULT '',
    cm_ignlg int NOT NULL DEFAULT 0,
    cm_tcl int NOT NULL DEFAULT 0
);
CREATE INDEX IX_tblWebTS_Spots_ch_date ON tblWebTS_Spots (cm_ch_ID, cm_date);

-- Day index: the station's status of a channel-day (0 closed, 1 view only, 2 open till the freeze time).
CREATE TABLE tblWebTS_DayIndex (
    dpi_ch_ID varchar(60) NOT NULL,
    dpi_date bigint NOT NULL,
    dpi_webTSstatus int NOT NULL DEFAULT 1,
    dpi_webTSfreezedDateTime datetime NULL,
    PRIMARY KEY (dpi_ch_ID, dpi_date)
);

-- Deal premiums of a channel-day (dv_date, ticks) for an agency (de_cy_ID).
CREATE TABLE tblWebTS_DealPremium (
    dv_ID varchar(60) NOT NULL PRIMARY KEY,
    dv_de_ID varchar(60) NOT NULL DEFAULT '',
    de_ch_ID varchar(60) NOT NULL,
    de_cy_ID varchar(60) NOT NULL DEFAULT '',
    cy_MyTSp_link_id int NOT NULL DEFAULT 0,
    dv_date bigint NOT NULL,
    dv_v1 decimal(18,4) NOT NULL DEFAULT 0,
    dv_value1 decimal(18,4) NOT NULL DEFAULT 0,
    dv_md_date datetime NOT NULL DEFAULT (getdate())
);

-- Programs of a channel-day with their sold time (cm_splg) against the time limit (dpb_timelimit), seconds.
CREATE TABLE tblWebTS_Programs (
    dpp_ID varchar(60) NOT NULL PRIMARY KEY,
    dpp_ch_ID varchar(60) NOT NULL,
    dpp_date bigint NOT NULL,
    cy_ID varchar(60) NOT NULL DEFAULT '',
    cy_MyTSp_link_id int NOT NULL DEFAULT 0,
    dpp_prog nvarchar(200) NOT NULL DEFAULT '',
    dpp_hmin int NOT NULL DEFAULT 0,
    dpp_hmax int NOT NULL DEFAULT 0,
    dpp_ispremium bit NOT NULL DEFAULT 0,
    dpp_ispremiumvalue decimal(18,4) NOT NULL DEFAULT 0,
    dpb_timelimit int NOT NULL DEFAULT 0,
    cm_splg int NOT NULL DEFAULT 0,
    Timeband varchar(50) NOT NULL DEFAULT ''
);

-- The push's log of actions (clsMyTSP_push.MyTSpLogActionRun): rows older than 30 days are deleted.
CREATE TABLE tblMyTSpActions (
    mytsp_ID int IDENTITY(1,1) PRIMARY KEY,
    mytsp_action int,
    mytsp_opentill bigint,
    mytsp_date_start bigint,
    mytsp_date_end bigint,
    mytsp_ch_ID varchar(60),
    mytsp_parameters varchar(500),
    mytsp_dbuID varchar(60),
    mytsp_cr_date datetime DEFAULT (getdate())
);
