-- 010's frmMesaj picks message recipients from sys_dbUsers (the sibling programs' users): MyTSp's seeded
-- users are listed there too, by login (ids mytsp-<u_id>, apart from the sibling programs' ids), as non-users of the sibling programs (dbu_isuser 0),
-- so a message reaches their MyTSp sessions.
INSERT INTO sys_dbUsers (dbu_ID, dbu_nume, dbu_functie, dbu_isuser)
SELECT 'mytsp-' || u_id, u_login, 'MyTSp user', 0 FROM sys_Users
WHERE NOT EXISTS (SELECT 1 FROM sys_dbUsers WHERE dbu_nume = u_login);
