-- 009 frmScheduleMediaPlans (table "spots", typed as dsScheduleSpots): the spots of an agency
-- (@cy_id; 0 = every agency) in a month (@mYM, as posted in mpMonthYear; 'All' = every month).
SELECT s.sch_ID, s.cm_ID, s.webTSstatus, s.dpi_webTSstatus, s.cm_ct_nr, s.ag_name, s.cl_name, s.pr_name,
       s.MPspname, s.MPsplg, s.cm_date, s.MPdate, s.DPtimeslot, s.DPprogramul, s.DPbreak, s.DPbrhour,
       s.cmasrunhe, s.cm_asrunhe, s.cmasrunh, s.cm_asrunh, s.MPtimeslot, s.MPprogramul, s.MPbreak,
       s.cm_rtg, s.cm_grp, s.cm_rtgest, s.cm_grpest, s.cm_notes1, s.cm_notes2, s.typ_name, s.typ_short,
       IFNULL(c.ch_name, s.ch_name) AS ch_name, s.DPdate, s.ch_ptstart, s.ch_ptend, s.dpb_offair, s.cm_tape,
       s.InOut, s.Timeband, s.Price, s.PriceEstimat, s.PriceActEst, s.Currency, s.Timeslot, s.mpMonthYear,
       s.tg_name, s.ct_grpbuget1, s.cm_ext_ID, s.as_code, s.as_TVDID, s.broadcast_id, s.cm_ch_ID, s.cm_ct_ID,
       s.cm_dp_ID, s.cm_dp_pID, s.cm_dp_IDa, s.cm_dp_pIDa, s.ct_cl_ID, s.ct_ag_ID, s.ct_pr_ID,
       NULL AS mp_id, c.ch_m_id AS m_id, s.cy_id,
       (SELECT a.adv_id FROM tblAdvertisers a WHERE a.adv_cy_id = s.cy_id AND a.adv_link_id = s.ct_cl_ID) AS adv_id,
       (SELECT p.cmp_id FROM tblCampaigns p WHERE p.cmp_cy_id = s.cy_id AND p.cmp_link_id = s.ct_pr_ID) AS cmp_id,
       s.ch_id, s.ar_advertiser, s.ar_brand, s.ar_broadcast, s.ar_campaign, s.ar_model, s.ar_length,
       s.ar_pib, s.ar_spib, s.sch_cr_date, s.sch_md_date, s.DealCPPCor30, s.PriceCor30, m.m_name
FROM tblSchedule s LEFT JOIN tblChannels c ON c.ch_ID = s.ch_id LEFT JOIN tblMedia m ON m.m_id = c.ch_m_id
WHERE (IFNULL(@cy_id, 0) = 0 OR s.cy_id = @cy_id)
  AND (IFNULL(@mYM, 'All') = 'All' OR s.mpMonthYear = @mYM)
ORDER BY s.cm_ct_ID, s.cm_date, s.DPbrhour, s.sch_ID;
