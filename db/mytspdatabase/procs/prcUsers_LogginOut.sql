-- 009 frmUsersLogLogInOut: the users (@u_id 0 = all users; @cy_id 0 = all companies), each with the last
-- log-in ("never" for a user who has not logged in, e.g. one pending approval), then their log rows
-- (related on ulog_u_id).
SELECT u.u_id AS ulog_u_id, u.u_login AS ulog_u_login, cy.cy_name, max(l.ulog_cr_date) AS LastLogginDate,
       CASE WHEN max(l.ulog_cr_date) IS NULL THEN 'never' WHEN date(max(l.ulog_cr_date)) = date(getdate()) THEN 'today'
            ELSE CAST(CAST(julianday(date(getdate())) - julianday(date(max(l.ulog_cr_date))) AS INTEGER) AS TEXT) || ' day(s) ago' END AS LastLogginDateString
FROM sys_Users u LEFT JOIN sys_UsersLog l ON l.ulog_u_id = u.u_id AND l.ulog_inout = 1 LEFT JOIN Companies cy ON cy.cy_id = u.u_cy_id
WHERE (@u_id = 0 OR u.u_id = @u_id) AND (@cy_id = 0 OR u.u_cy_id = @cy_id)
GROUP BY u.u_id, u.u_login, cy.cy_name
ORDER BY LastLogginDate DESC;
SELECT l.ulog_id, l.ulog_u_id, l.ulog_u_login, l.ulog_inout, l.ulog_log_id, l.ulog_cr_date
FROM sys_UsersLog l JOIN sys_Users u ON u.u_id = l.ulog_u_id
WHERE (@u_id = 0 OR l.ulog_u_id = @u_id) AND (@cy_id = 0 OR u.u_cy_id = @cy_id)
  AND l.ulog_u_id IN (SELECT ulog_u_id FROM sys_UsersLog WHERE ulog_inout = 1)
ORDER BY l.ulog_cr_date DESC, l.ulog_id DESC;
