-- Writes obChannels' fields to channel @m_ID; another channel's name is refused by IX_tblChannels_name (error 2601).
UPDATE tblChannels SET ch_name = @m_ch_name, ch_status = @m_ch_status, ch_m_id = @m_ch_m_id, ch_link_id = @m_ch_link_id, ch_md_date = getdate()
WHERE ch_ID = @m_ID;
SELECT changes() AS "@o_recordsAffected";
