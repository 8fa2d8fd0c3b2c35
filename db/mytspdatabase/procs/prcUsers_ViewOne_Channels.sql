-- 008 channels: the user's own channel list, uc_12 1 for a main channel, 2 for a secondary one.
SELECT uc.uc_ch_ID, uc.uc_12, c.ch_name FROM sys_dbUsersCh uc JOIN tblChannels c ON c.ch_ID = uc.uc_ch_ID
WHERE uc.uc_dbu_ID = @m_ID ORDER BY c.ch_name;
