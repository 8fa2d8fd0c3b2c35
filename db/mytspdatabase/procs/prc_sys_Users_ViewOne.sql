-- One user's row for ob_sys_Users (009 frmUsersProfile).
SELECT u_id, u_login, u_password, u_first_name, u_last_name, u_phone, u_role, u_status, u_cr_date, u_md_date,
       u_cy_id, u_theme, u_cy_reg, u_badcount, u_usetheme
FROM sys_Users WHERE u_id = @m_ID;
