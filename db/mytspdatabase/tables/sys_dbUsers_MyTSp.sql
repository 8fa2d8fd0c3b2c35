-- The user list 010's frmMesaj picks message recipients from (sys_dbUsers, the sibling programs' user
-- table), over MyTSp's own users: login as dbu_nume, an active account (u_status 1) as dbu_status 0.
-- A no-op where a sys_dbUsers table is already made.
CREATE VIEW IF NOT EXISTS sys_dbUsers AS
SELECT u_id AS dbu_ID, u_login AS dbu_nume, 0 AS dbu_isrole, CASE WHEN u_status = 1 THEN 0 ELSE 1 END AS dbu_status
FROM sys_Users;
