-- Writes ob_sys_Users' fields to the user @m_ID; @o_recordsAffected = rows written.
UPDATE sys_Users SET u_login = @m_u_login, u_password = @m_u_password, u_first_name = @m_u_first_name,
       u_last_name = @m_u_last_name, u_phone = @m_u_phone, u_role = @m_u_role, u_status = @m_u_status,
       u_cy_id = @m_u_cy_id, u_theme = @m_u_theme, u_cy_reg = @m_u_cy_reg, u_badcount = @m_u_badcount,
       u_usetheme = @m_u_usetheme, u_md_date = getdate()
WHERE u_id = @m_ID;
SELECT changes() AS "@o_recordsAffected";
