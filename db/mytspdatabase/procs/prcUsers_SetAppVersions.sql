UPDATE sys_Users SET u_appversions = @m_dbu_info2 WHERE u_id = @m_ID;
UPDATE sys_dbUsers SET dbu_info2 = @m_dbu_info2 WHERE dbu_ID = @m_ID;
