CREATE TABLE sys_dbVersion (dbinf_ver varchar(50), dbinf_L varchar(255), dbinf_S varchar(255), dbinf_K varchar(255));
CREATE TABLE sys_Setings (
    set_K varchar(255) DEFAULT '',
    set_useOnlineUpdate bit DEFAULT 0,
    set_updDirAdmin varchar(255) DEFAULT '',
    set_updDirClient varchar(255) DEFAULT '',
    set_AD varchar(255) DEFAULT '',
    set_ADpath varchar(255) DEFAULT ''
);
CREATE TABLE sys_dbInterf (itf_name varchar(50) PRIMARY KEY, itf_on bit);
CREATE TABLE sys_dbInterfSettings (
    itfs_ID uniqueidentifier DEFAULT (newid()),
    itfs_itf_name varchar(50),
    itfs_camp varchar(50),
    itfs_camptype int DEFAULT 0,
    itfs_campvalue varchar(max),
    itfs_campencrypt bit DEFAULT 0
);
CREATE TABLE sys_LayoutSettings (aria varchar(100), setare varchar(100), [user] varchar(50), valoare ntext, PRIMARY KEY (aria, setare, [user]));
CREATE TABLE sys_Locks (lk_table varchar(255) PRIMARY KEY, lk_type varchar(20), lk_loggin varchar(128), lk_cookie varchar(255), lk_when datetime DEFAULT (getdate()));
CREATE TABLE sys_Messages (
    msg_ID uniqueidentifier COLLATE NOCASE PRIMARY KEY DEFAULT (newid()),
    msg_toUser varchar(128) COLLATE NOCASE, msg_toCookie varchar(255), msg_toUID varchar(39),
    msg_fromUser varchar(128), msg_fromCookie varchar(255), msg_fromUID varchar(39),
    msg_mesaj nvarchar(max), msg_text ntext, msg_type varchar(20),
    msg_urgent int DEFAULT 0, msg_read int DEFAULT 0,
    msg_when datetime DEFAULT (getdate())
);
