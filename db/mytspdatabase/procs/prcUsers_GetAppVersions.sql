SELECT IFNULL(u_appversions, '') AS "@m_dbu_info2" FROM sys_Users WHERE u_id = @m_ID;
SELECT IFNULL(dbu_info2, '') AS "@m_dbu_info2" FROM sys_dbUsers WHERE dbu_ID = @m_ID;
