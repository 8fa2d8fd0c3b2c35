-- A new channel (009 ucChannels, frmChannelsImport one per line): an empty name is not written
-- (@o_recordsAffected 0); a name already there is refused by IX_tblChannels_name (error 2601).
INSERT INTO tblChannels (ch_name, ch_status, ch_m_id, ch_link_id, ch_cr_date, ch_md_date)
SELECT trim(@m_ch_name), ifnull(@m_ch_status, 0), @m_ch_m_id, @m_ch_link_id, getdate(), getdate()
WHERE trim(ifnull(@m_ch_name, '')) <> '';
SELECT changes() AS "@o_recordsAffected", CASE WHEN changes() > 0 THEN last_insert_rowid() ELSE 0 END AS "@New_ID";
