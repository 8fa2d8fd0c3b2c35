-- 008 login: the account of a login name with the directory settings (sys_Setings) it authenticates against.
SELECT u.dbu_ID, u.dbu_isrole, u.dbu_isuser, u.dbu_status, u.dbu_auth, u.dbu_passw, u.dbu_badcount,
       IFNULL(s.set_AD, '') AS set_AD, IFNULL(s.set_ADpath, '') AS set_ADpath
FROM sys_dbUsers u LEFT JOIN (SELECT set_AD, set_ADpath FROM sys_Setings LIMIT 1) s ON 1 = 1
WHERE u.dbu_nume = trim(@UName);
