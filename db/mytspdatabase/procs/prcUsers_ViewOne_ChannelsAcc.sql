-- 008 default channel: the channels the user may pick (all of them in channel mode 0, else the user's list).
SELECT c.ch_ID AS uc_ch_ID, c.ch_name FROM tblChannels c
WHERE c.ch_status = 0 AND ((SELECT dbu_channels FROM sys_dbUsers WHERE dbu_ID = @m_ID) = 0
      OR c.ch_ID IN (SELECT uc_ch_ID FROM sys_dbUsersCh WHERE uc_dbu_ID = @m_ID))
ORDER BY c.ch_name;
