UPDATE sys_Users SET u_appversions = @m_dbu_info2 WHERE u_id = @m_ID;
-- 008 LibP's users (sys_dbUsers), when @m_ID is no MyTSp user
UPDATE sys_dbUsers SET dbu_info2 = @m_dbu_info2 WHERE dbu_ID = @m_ID AND NOT EXISTS (SELECT 1 FROM sys_Users WHERE u_id = @m_ID);
