UPDATE sys_Users SET u_appversions = @m_dbu_info2 WHERE u_id = @m_ID;
