-- The MyTSp channel a station channel is linked to (NULL when none).
SELECT (SELECT ch_MyTSp_link_id FROM tblChannels WHERE CAST(ch_ID AS TEXT) = @m_ID) AS "@m_ch_MyTSp_link_id";
