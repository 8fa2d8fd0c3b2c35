-- Tables of the web API stand-in's LibP services (stubs/WebApi/Routes.LibP.vb): newsletter subscriptions
-- (one per application and company|user) and the versions programs report.
CREATE TABLE sys_appNewsletter (nl_app varchar(100) NOT NULL, nl_company varchar(255) NOT NULL, nl_email varchar(255),
    nl_cr_date datetime DEFAULT (getdate()), PRIMARY KEY (nl_app, nl_company));
CREATE TABLE sys_SoftwareVersions (sv_id int IDENTITY(1,1) PRIMARY KEY, sv_serial varchar(255), sv_user varchar(128),
    sv_ver_app varchar(50), sv_ver_db varchar(50), sv_update_online varchar(10), sv_cr_date datetime DEFAULT (getdate()));
