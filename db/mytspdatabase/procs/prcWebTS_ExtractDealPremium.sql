-- The station's deal premiums of a channel (@m_chID) between two days given as DateTime ticks.
SELECT dv_ID, dv_de_ID, de_ch_ID, de_cy_ID, cy_MyTSp_link_id, dv_date, dv_v1, dv_value1, dv_md_date
FROM tblWebTS_DealPremium
WHERE de_ch_ID = @m_chID AND dv_date BETWEEN @m_DateStart AND @m_DateEnd
ORDER BY dv_date, dv_ID;
