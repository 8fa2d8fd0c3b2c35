-- A session cookie for the login, and the session's message table ##<login>-<cookie>.
INSERT INTO sys_Cookies (ck_cookie, ck_u_id, ck_login, ck_app, ck_host, ck_notify) VALUES (newid(), @UID, @ULoggin, @mApp, @mHost, @mNotify);
SELECT ck_cookie AS "@UCookie",
       'CREATE TABLE IF NOT EXISTS "##' || replace(ck_login, '"', '""') || '-' || ck_cookie || '" (msg_id integer PRIMARY KEY AUTOINCREMENT, msg_mesaj ntext, msg_from varchar(128), msg_cookie varchar(255), msg_type varchar(20), msg_when datetime DEFAULT (getdate()))' AS "@@exec"
FROM sys_Cookies WHERE rowid = last_insert_rowid();
