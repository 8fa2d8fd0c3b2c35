-- The versions 010's CUser.UpdateVersionOnline reports (POST api/updatesoftwareversion.aspx of the web
-- API stand-in, stubs/WebApi/Routes.Session.vb): one row a report.
CREATE TABLE sys_SoftwareVersionsOnline (
    sv_id int IDENTITY(1,1) PRIMARY KEY,
    sv_serial varchar(255),
    sv_ver_app varchar(50),
    sv_ver_db varchar(50),
    sv_when datetime DEFAULT (getdate())
);
