-- Ends the session of the cookie and drops its message table; returns 0.
UPDATE sys_Cookies SET ck_out = getdate(), ck_action = @UAction WHERE ck_cookie = @UCookie;
SELECT 0 AS "@RETURN_VALUE", 'DROP TABLE IF EXISTS "##' || replace(ck_login, '"', '""') || '-' || ck_cookie || '"' AS "@@exec"
FROM sys_Cookies WHERE ck_cookie = @UCookie;
