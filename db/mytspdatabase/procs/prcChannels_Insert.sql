-- A new channel (009 frmChannelsImport, one per line): an empty name or one already there is not
-- written (@o_recordsAffected 0).
INSERT INTO tblChannels (ch_name, ch_status, ch_m_id, ch_link_id, ch_cr_date, ch_md_date)
SELECT trim(@m_ch_name), ifnull(@m_ch_status, 0), @m_ch_m_id, @m_ch_link_id, getdate(), getdate()
WHERE trim(ifnull(@m_ch_name, '')) <> '' AND NOT EXISTS (SELECT 1 FROM tblChannels WHERE ch_name = trim(@m_ch_name));
SELECT changes() AS "@o_recordsAffected", CASE WHEN changes() > 0 THEN last_insert_rowid() ELSE 0 END AS "@New_ID";
