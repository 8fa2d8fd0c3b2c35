-- Lists the selection controls (ucSelect01, ucDropDownSelect) offer: media groups, channels,
-- advertisers, campaigns and conversion templates. A status of 0 is active, any other disabled;
-- *_defa marks the item a selection control picks by default.
CREATE TABLE tblMedia (
    m_id int IDENTITY(1,1) PRIMARY KEY,
    m_name nvarchar(100) NOT NULL,
    m_status int NOT NULL DEFAULT 0,
    m_defa bit NOT NULL DEFAULT 0,
    m_link_id varchar(50) NULL,
    m_cr_date datetime DEFAULT (getdate()),
    m_md_date datetime DEFAULT (getdate())
);
CREATE TABLE tblChannels (
    ch_ID int IDENTITY(1,1) PRIMARY KEY,
    ch_name varchar(100) NOT NULL,
    ch_status int NOT NULL DEFAULT 0,
    ch_defa bit NOT NULL DEFAULT 0,
    ch_m_id int NULL,
    ch_link_id varchar(50) NULL,
    ch_MyTSp_link_id int NULL,
    ch_signature varchar(39) NULL,
    ch_cr_date datetime DEFAULT (getdate()),
    ch_md_date datetime DEFAULT (getdate())
);
CREATE TABLE tblAdvertisers (
    adv_id int IDENTITY(1,1) PRIMARY KEY,
    adv_cy_id int NOT NULL,
    adv_name nvarchar(200) NOT NULL,
    adv_cui varchar(50) NULL,
    adv_link_id varchar(50) NULL,
    adv_status int NOT NULL DEFAULT 0,
    adv_defa bit NOT NULL DEFAULT 0,
    adv_cr_date datetime DEFAULT (getdate()),
    adv_md_date datetime DEFAULT (getdate())
);
CREATE TABLE tblCampaigns (
    cmp_id int IDENTITY(1,1) PRIMARY KEY,
    cmp_cy_id int NOT NULL,
    cmp_name nvarchar(200) NOT NULL,
    cmp_cui varchar(50) NULL,
    cmp_link_id varchar(50) NULL,
    cmp_status int NOT NULL DEFAULT 0,
    cmp_defa bit NOT NULL DEFAULT 0,
    cmp_cr_date datetime DEFAULT (getdate()),
    cmp_md_date datetime DEFAULT (getdate())
);
-- An agency holds an advertiser's or a campaign's name once.
CREATE UNIQUE INDEX IX_tblAdvertisers_cy_name ON tblAdvertisers (adv_cy_id, adv_name);
CREATE UNIQUE INDEX IX_tblCampaigns_cy_name ON tblCampaigns (cmp_cy_id, cmp_name);
-- Templates that convert a media-plan grid into a list; ctgl_Public 0 Private, 1 Public Agency (offered to
-- the users of the author's company), 2 Public Everybody (offered to every user).
CREATE TABLE ConvertTemplatesSettings (
    ctgl_ID int IDENTITY(1,1) PRIMARY KEY,
    ctgl_name nvarchar(200) NOT NULL,
    ctgl_description nvarchar(1000) NULL,
    ctgl_type int NOT NULL DEFAULT 0,
    ctgl_settings nvarchar(4000) NULL,
    ctgl_image varbinary(max) NULL,
    ctgl_Public int NOT NULL DEFAULT 0,
    ctgl_Status int NOT NULL DEFAULT 0,
    ctgl_Defa bit NOT NULL DEFAULT 0,
    ctgl_created_u_id int NULL,
    ctgl_created_at datetime NULL,
    ctgl_updated_u_id int NULL,
    ctgl_updated_at datetime NULL
);
