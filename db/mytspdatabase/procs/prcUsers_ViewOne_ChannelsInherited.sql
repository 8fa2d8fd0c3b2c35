-- 008 channels: the channel list of the nearest parent role that has one (mode 2 inherits).
WITH RECURSIVE up(id, lvl) AS (SELECT dbu_pID, 1 FROM sys_dbUsers WHERE dbu_ID = @m_ID
                               UNION ALL SELECT u.dbu_pID, lvl + 1 FROM sys_dbUsers u JOIN up ON u.dbu_ID = up.id WHERE lvl < 20)
SELECT uc.uc_ch_ID, uc.uc_12, c.ch_name FROM sys_dbUsersCh uc JOIN tblChannels c ON c.ch_ID = uc.uc_ch_ID
WHERE uc.uc_dbu_ID = (SELECT id FROM up WHERE EXISTS (SELECT 1 FROM sys_dbUsersCh x WHERE x.uc_dbu_ID = up.id) ORDER BY lvl LIMIT 1)
ORDER BY c.ch_name;
