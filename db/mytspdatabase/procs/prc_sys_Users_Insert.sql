-- A new user from ob_sys_Users' fields; a login already there fails with 2601 (unique index).
INSERT INTO sys_Users (u_login, u_password, u_first_name, u_last_name, u_phone, u_role, u_status, u_cy_id, u_theme, u_cy_reg, u_badcount, u_usetheme)
VALUES (@m_u_login, @m_u_password, @m_u_first_name, @m_u_last_name, @m_u_phone, @m_u_role, @m_u_status, @m_u_cy_id, @m_u_theme, @m_u_cy_reg, @m_u_badcount, @m_u_usetheme);
SELECT changes() AS "@o_recordsAffected", last_insert_rowid() AS "@New_ID";
