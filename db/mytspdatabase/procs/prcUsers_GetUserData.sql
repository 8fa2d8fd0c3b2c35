-- The user's row with company, role and status names (010 CUser.GetUserData).
SELECT u.*, cy_name, r_name, stat_title
FROM sys_Users u
LEFT JOIN Companies ON cy_id = u.u_cy_id
LEFT JOIN sys_Roles ON r_id = u.u_role
LEFT JOIN sys_UserStatus ON stat_id = u.u_status
WHERE u.u_id = @u_id;
