-- The second catalog: what the update site publishes (009 ObdeRo/clsSoftwareVersion, through
-- MainModule.ObdeRoConnectionString and the web API stand-in's SoftwareUpdate/get_software_version.aspx).
-- SoftwareVersion: the published program (version_app) and the database it needs (version_db), newest last.
CREATE TABLE SoftwareVersion (
    sv_id int IDENTITY(1,1) PRIMARY KEY,
    version_app varchar(50) NOT NULL,
    version_db varchar(50) NULL,
    sv_cr_date datetime DEFAULT (getdate())
);
-- updSoftware: the files an update handles, with their published version; action 1 = delete the file.
CREATE TABLE updSoftware (
    upd_id int IDENTITY(1,1) PRIMARY KEY,
    filename nvarchar(260) NOT NULL,
    action int NOT NULL DEFAULT 0,
    version varchar(50) NULL
);
