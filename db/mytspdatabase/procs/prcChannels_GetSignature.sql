-- The signature the channel uses by default (one value, read with ExecuteScalar).
SELECT ch_signature FROM tblChannels WHERE CAST(ch_ID AS TEXT) = @m_ch_ID;
