-- 008 frmPassword: keeps the replaced password in the history the policy checks; returns 0.
INSERT INTO sys_dbUsersP (dbu_ID, dbup_pass) VALUES (@UID, @UPass);
SELECT 0 AS "@RETURN_VALUE";
