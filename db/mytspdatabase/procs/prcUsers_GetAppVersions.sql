SELECT IFNULL(u_appversions, '') AS "@m_dbu_info2" FROM sys_Users WHERE u_id = @m_ID;
-- 008 LibP's users (sys_dbUsers), when @m_ID is no MyTSp user
SELECT IFNULL(dbu_info2, '') AS "@m_dbu_info2" FROM sys_dbUsers WHERE dbu_ID = @m_ID AND NOT EXISTS (SELECT 1 FROM sys_Users WHERE u_id = @m_ID);
