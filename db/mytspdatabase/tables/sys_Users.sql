CREATE TABLE sys_Roles (r_id int PRIMARY KEY, r_name varchar(50) NOT NULL);
CREATE TABLE sys_UserStatus (stat_id int PRIMARY KEY, stat_title varchar(50) NOT NULL);
CREATE TABLE sys_Users (
    u_id int IDENTITY(1,1) PRIMARY KEY,
    u_login varchar(128) NOT NULL,
    u_password varchar(255),
    u_first_name nvarchar(100) DEFAULT '',
    u_last_name nvarchar(100) DEFAULT '',
    u_phone varchar(50) DEFAULT '',
    u_role int NOT NULL DEFAULT 4,
    u_status int NOT NULL DEFAULT 0,
    u_cr_date datetime DEFAULT (getdate()),
    u_md_date datetime DEFAULT (getdate()),
    u_cy_id int,
    u_theme varchar(100) DEFAULT '',
    u_cy_reg nvarchar(200) DEFAULT '',
    u_badcount int NOT NULL DEFAULT 0,
    u_usetheme bit NOT NULL DEFAULT 0,
    u_appversions varchar(128) DEFAULT ''
);
CREATE UNIQUE INDEX IX_sys_Users_login ON sys_Users (u_login);
CREATE TABLE sys_UsersLog (
    ulog_id bigint IDENTITY(1,1) PRIMARY KEY,
    ulog_u_id int,
    ulog_u_login varchar(128),
    ulog_inout int,
    ulog_log_id bigint,
    ulog_cr_date datetime DEFAULT (getdate())
);
CREATE TABLE sys_Cookies (
    ck_cookie varchar(255) PRIMARY KEY,
    ck_u_id int,
    ck_login varchar(128),
    ck_app varchar(100),
    ck_host varchar(100),
    ck_notify bit,
    ck_in datetime DEFAULT (getdate()),
    ck_out datetime,
    ck_action varchar(50)
);
CREATE TABLE sys_PasswordPolicy (
    pp_ID int IDENTITY(1,1) PRIMARY KEY,
    pp_minlength int, pp_lower int, pp_upper int, pp_digit int,
    pp_changedays int, pp_nrhist int, pp_sirNot varchar(50), pp_locktimes int
);
CREATE TABLE sys_PasswordResetCodes (u_login varchar(128), pr_code varchar(50), pr_expire datetime);
-- 010's frmMesaj picks message recipients from sys_dbUsers (the sibling programs' users): each MyTSp user is
-- listed there too, by login (id mytsp-<u_id>, apart from the sibling programs' ids), as a non-user of the
-- sibling programs (dbu_isuser 0), so a message reaches their MyTSp sessions.
CREATE TRIGGER trg_sys_Users_dbUsers_Insert AFTER INSERT ON sys_Users BEGIN
    INSERT OR IGNORE INTO sys_dbUsers (dbu_ID, dbu_nume, dbu_functie, dbu_isuser) VALUES ('mytsp-' || NEW.u_id, NEW.u_login, 'MyTSp user', 0);
END;
CREATE TRIGGER trg_sys_Users_dbUsers_Login AFTER UPDATE OF u_login ON sys_Users BEGIN
    UPDATE OR IGNORE sys_dbUsers SET dbu_nume = NEW.u_login WHERE dbu_ID = 'mytsp-' || NEW.u_id;
END;
