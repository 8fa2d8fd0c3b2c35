-- One channel for obChannels.
SELECT ch_ID AS ch_id, ch_name, ch_status, ch_m_id, ch_link_id, ch_cr_date, ch_md_date FROM tblChannels WHERE ch_ID = @m_ID;
