-- Writes obChannels' fields to channel @m_ID; @o_recordsAffected = rows written (0 when another channel has the name).
UPDATE tblChannels SET ch_name = @m_ch_name, ch_status = @m_ch_status, ch_m_id = @m_ch_m_id, ch_link_id = @m_ch_link_id, ch_md_date = getdate()
WHERE ch_ID = @m_ID AND NOT EXISTS (SELECT 1 FROM tblChannels WHERE ch_name = @m_ch_name AND ch_ID <> @m_ID);
SELECT changes() AS "@o_recordsAffected";
