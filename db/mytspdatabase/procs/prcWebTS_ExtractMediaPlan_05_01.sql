-- The station's spots of a channel (@m_chID) from the day of @m_dateStart to the day of @m_dateEnd, as
-- clsMyTSP_push sends them, with the channel's name and MyTSp link. cm_date is the day as DateTime ticks.
-- Without @m_withprice the prices go out as 0; without @m_withignlg the spots whose length the station
-- ignores (cm_ignlg) are left out.
SELECT s.cm_ID, s.cm_hmin, s.cm_hmax, s.dpp_hmin, s.dpp_hmax, s.dpb_hour, s.dpb_date, s.cy_MyTSp_link_id,
       s.ClientAlias, s.webTSstatus, s.dpi_webTSstatus, s.cm_ct_nr, s.ag_name, s.cl_name, s.pr_name, s.MPspname,
       s.MPsplg, s.cm_date, s.MPdate, s.DPtimeslot, s.DPprogramul, s.DPbreak, s.DPbrhour, s.cmasrunhe, s.cm_asrunhe,
       s.cmasrunh, s.cm_asrunh, s.MPtimeslot, s.MPprogramul, s.MPbreak, s.cm_rtg, s.cm_grp, s.cm_rtgest, s.cm_grpest,
       s.cm_notes1, s.cm_notes2, s.typ_name, s.typ_short, s.DPdate, s.ch_ptstart, s.ch_ptend, s.dpb_offair, s.cm_tape,
       s.InOut, s.Timeband, CASE WHEN @m_withprice = 1 THEN s.Price ELSE 0 END AS Price,
       CASE WHEN @m_withprice = 1 THEN s.PriceEstimat ELSE 0 END AS PriceEstimat,
       CASE WHEN @m_withprice = 1 THEN s.PriceActEst ELSE 0 END AS PriceActEst, s.Currency, s.Timeslot, s.mpMonthYear,
       s.tg_name, s.ct_grpbuget1, s.cm_ext_ID, s.as_code, s.as_TVDID, s.broadcast_id, s.cm_ch_ID, s.cm_ct_ID,
       s.cm_dp_ID, s.cm_dp_pID, s.cm_dp_IDa, s.cm_dp_pIDa, s.ct_cl_ID, s.ct_ag_ID, s.ct_pr_ID, s.ct_de_ID,
       s.ar_advertiser, s.ar_brand, s.ar_broadcast, s.ar_campaign, s.ar_model, s.ar_length, s.ar_pib, s.ar_spib,
       s.cm_md_date, CASE WHEN @m_withprice = 1 THEN s.DealCPPCor30 ELSE 0 END AS DealCPPCor30,
       CASE WHEN @m_withprice = 1 THEN s.PriceCor30 ELSE 0 END AS PriceCor30,
       CASE WHEN @m_withprice = 1 THEN s.DealCPPCor30woPremium ELSE 0 END AS DealCPPCor30woPremium, s.dpb_ispremium,
       s.dpb_ispremiumvalue, s.as_special_type, s.cm_istail, s.cm_tandem_ID, s.cm_tdord, s.dpb_cod, s.cm_ignlg,
       s.cm_tcl,
       c.ch_name, IFNULL(c.ch_MyTSp_link_id, 0) AS ch_MyTSp_link_id
FROM tblWebTS_Spots s JOIN tblChannels c ON CAST(c.ch_ID AS TEXT) = s.cm_ch_ID
WHERE s.cm_ch_ID = @m_chID
  AND s.cm_date >= CAST(strftime('%s', date(@m_dateStart)) AS INTEGER) * 10000000 + 621355968000000000
  AND s.cm_date < CAST(strftime('%s', date(@m_dateEnd, '+1 day')) AS INTEGER) * 10000000 + 621355968000000000
  AND (@m_withignlg = 1 OR s.cm_ignlg = 0)
ORDER BY s.cm_date, s.cm_hmin, s.cm_ID;
