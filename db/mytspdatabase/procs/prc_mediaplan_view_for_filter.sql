-- 009 frmMediaPlans: one row per plan channel entry. 0 in a filter means "any": @mpi_cy_id agency,
-- @mpi_adv_id advertiser, @mpi_cmp_id campaign; @mpi_ym_start/@mpi_ym_end (yyyymm) keep the plans whose
-- months overlap the range (a plan without spots yet has no months and is always kept); @only_mine,
-- a user id, keeps the plans that user made or sent to a channel. nr_items counts the spots still in
-- the plan, nr_items_imported those the TV imported.
SELECT mpc.mpc_id, mpi.mpi_id, mpi.mpi_cy_id, cy.cy_name, mpi.mpi_adv_id, adv.adv_name, mpi.mpi_cmp_id, cmp.cmp_name,
       mpc.mpc_ch_id, ch.ch_name, m.m_name, mpc.mpc_status, mpc.mpc_notes,
       mpi.mpi_ym_start, mpi.mpi_ym_end, mpi.mpi_date_start, mpi.mpi_date_end,
       mpi.mpi_cr_date, mpi.mpi_md_date, uc.u_login AS mpi_created_by, uu.u_login AS mpi_udpated_by,
       mc.u_login AS mpc_created_by, mu.u_login AS mpc_udpated_by, mpc.mpc_md_date AS updated_at, mpc.mpc_cr_date AS ver_created_at,
       mpc.mpc_broadcastready_by_u_id AS broadcastready_by_u_id, br.u_login AS broadcastready_by, mpc.mpc_broadcastready_at AS broadcastready_at,
       mpc.mpc_received_by AS received_by, mpc.mpc_received_at AS received_at,
       (SELECT COUNT(*) FROM tbl_mediaplan_items i WHERE i.mpc_id = mpc.mpc_id AND i.mp_deleted = 0) AS nr_items,
       (SELECT COUNT(*) FROM tbl_mediaplan_items i WHERE i.mpc_id = mpc.mpc_id AND i.mp_deleted = 0 AND i.mp_imported = 1) AS nr_items_imported
FROM MediaPlans_channels mpc
JOIN MediaPlans mpi ON mpi.mpi_id = mpc.mpc_mpi_id
LEFT JOIN Companies cy ON cy.cy_id = mpi.mpi_cy_id
LEFT JOIN tblAdvertisers adv ON adv.adv_id = mpi.mpi_adv_id
LEFT JOIN tblCampaigns cmp ON cmp.cmp_id = mpi.mpi_cmp_id
LEFT JOIN tblChannels ch ON ch.ch_ID = mpc.mpc_ch_id
LEFT JOIN tblMedia m ON m.m_id = ch.ch_m_id
LEFT JOIN sys_Users uc ON uc.u_id = mpi.mpi_created_by_u_id
LEFT JOIN sys_Users uu ON uu.u_id = mpi.mpi_updated_by_u_id
LEFT JOIN sys_Users mc ON mc.u_id = mpc.mpc_created_by_u_id
LEFT JOIN sys_Users mu ON mu.u_id = mpc.mpc_updated_by_u_id
LEFT JOIN sys_Users br ON br.u_id = mpc.mpc_broadcastready_by_u_id
WHERE (ifnull(@mpi_cy_id, 0) = 0 OR mpi.mpi_cy_id = @mpi_cy_id)
  AND (ifnull(@mpi_adv_id, 0) = 0 OR mpi.mpi_adv_id = @mpi_adv_id)
  AND (ifnull(@mpi_cmp_id, 0) = 0 OR mpi.mpi_cmp_id = @mpi_cmp_id)
  AND (ifnull(@mpi_ym_start, 0) = 0 OR mpi.mpi_ym_end IS NULL OR mpi.mpi_ym_end >= @mpi_ym_start)
  AND (ifnull(@mpi_ym_end, 0) = 0 OR mpi.mpi_ym_start IS NULL OR mpi.mpi_ym_start <= @mpi_ym_end)
  AND (ifnull(@only_mine, 0) = 0 OR mpi.mpi_created_by_u_id = @only_mine OR mpc.mpc_created_by_u_id = @only_mine)
ORDER BY mpi.mpi_cr_date DESC, mpc.mpc_id DESC;
