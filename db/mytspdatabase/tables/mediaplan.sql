-- Media plans. A plan (MediaPlans: agency, advertiser, campaign, the months its spots span) goes to
-- one or more channels (MediaPlans_channels; mpc_status 0 in progress, 1 broadcast ready, 2 received
-- by the TV); each channel entry holds its spots (tbl_mediaplan_items; mp_imported 0 no, 1 imported
-- by the TV, 2 added by Media; mp_deleted 1 marks an imported spot taken out of the plan) and a log
-- of what was done to it (MediaPlans_actions).
CREATE TABLE MediaPlans (
    mpi_id bigint IDENTITY(1,1) PRIMARY KEY,
    mpi_cy_id int NOT NULL,
    mpi_adv_id int NOT NULL,
    mpi_cmp_id int NOT NULL,
    mpi_ym_start int NULL,
    mpi_ym_end int NULL,
    mpi_date_start datetime NULL,
    mpi_date_end datetime NULL,
    mpi_created_by_u_id bigint NULL,
    mpi_updated_by_u_id bigint NULL,
    mpi_cr_date datetime DEFAULT (getdate()),
    mpi_md_date datetime DEFAULT (getdate())
);
CREATE TABLE MediaPlans_channels (
    mpc_id bigint IDENTITY(1,1) PRIMARY KEY,
    mpc_mpi_id bigint NOT NULL,
    mpc_ch_id int NOT NULL,
    mpc_status int NOT NULL DEFAULT 0,
    mpc_notes nvarchar(max) NULL,
    mpc_created_by_u_id bigint NULL,
    mpc_updated_by_u_id bigint NULL,
    mpc_cr_date datetime DEFAULT (getdate()),
    mpc_md_date datetime DEFAULT (getdate()),
    mpc_broadcastready_by_u_id bigint NULL,
    mpc_broadcastready_at datetime NULL,
    mpc_received_by varchar(128) NULL,
    mpc_received_at datetime NULL
);
CREATE TABLE tbl_mediaplan_items (
    id bigint IDENTITY(1,1) PRIMARY KEY,
    mpi_id bigint NOT NULL,
    mpc_id bigint NOT NULL,
    ch_id int NULL,
    mp_source_id varchar(100) NULL,
    mp_link_to_past varchar(50) NULL,
    mp_year int NULL,
    mp_month int NULL,
    mp_date datetime NOT NULL,
    mp_starttime float NULL,
    mp_endtime float NULL,
    mp_program nvarchar(200) NULL,
    mp_spotname nvarchar(200) NULL,
    mp_spotduration int NULL,
    mp_spotcode varchar(100) NULL,
    mp_broadcast_id varchar(100) NULL,
    mp_notes nvarchar(1000) NULL,
    mp_buying_rtg decimal(18,4) NULL,
    mp_buying_grp decimal(18,4) NULL,
    mp_rtg decimal(18,4) NULL,
    mp_trp decimal(18,4) NULL,
    mp_pib varchar(20) NULL,
    mp_tail int NOT NULL DEFAULT 0,
    mp_tail_notes nvarchar(1000) NULL,
    mp_choose_break int NOT NULL DEFAULT 0,
    mp_solospot int NOT NULL DEFAULT 0,
    mp_splitscreen int NOT NULL DEFAULT 0,
    mp_graphicinsertion int NOT NULL DEFAULT 0,
    mp_nonpremiumprog int NOT NULL DEFAULT 0,
    mp_marker varchar(100) NULL,
    mp_imported int NOT NULL DEFAULT 0,
    mp_imported_date datetime NULL,
    mp_import_link varchar(100) NULL,
    mp_import_link_ct varchar(100) NULL,
    mp_deleted int NOT NULL DEFAULT 0,
    created_by_u_id bigint NULL,
    created_by varchar(128) NULL,
    created_at datetime DEFAULT (getdate()),
    updated_by varchar(128) NULL,
    updated_at datetime NULL
);
CREATE INDEX IX_tbl_mediaplan_items_mpc ON tbl_mediaplan_items (mpc_id);
CREATE TABLE MediaPlans_actions (
    mpa_id bigint IDENTITY(1,1) PRIMARY KEY,
    mpa_mpi_id bigint NULL,
    mpa_mpc_id bigint NOT NULL,
    mpa_u_id bigint NULL,
    mpa_created_by varchar(128) NULL,
    mpa_cr_date datetime DEFAULT (getdate()),
    mpa_action nvarchar(200) NULL,
    mpa_file nvarchar(500) NULL,
    mpa_notes nvarchar(max) NULL
);
