-- 003 forMediaPlan.MediaPlan_Update (009 ucMediaPlan header save): the plan's agency, campaign and
-- advertiser, and its channel entry's channel and notes. @_Result = plans written, @_Result2 = channel
-- entries written (0 when the entry is not of this plan).
UPDATE MediaPlans SET mpi_cy_id = @_mpi_cy_id, mpi_cmp_id = @_mpi_cmp_id, mpi_adv_id = @_mpi_adv_ID,
       mpi_updated_by_u_id = @_mpi_updated_by_u_id, mpi_md_date = getdate()
WHERE mpi_id = @_mpi_ID;
UPDATE MediaPlans_channels SET mpc_ch_id = @_mpc_ch_ID, mpc_notes = @_mpc_notes,
       mpc_updated_by_u_id = @_mpi_updated_by_u_id, mpc_md_date = getdate()
WHERE mpc_id = @_mpc_id AND mpc_mpi_id = @_mpi_ID;
UPDATE tbl_mediaplan_items SET ch_id = @_mpc_ch_ID WHERE mpc_id = @_mpc_id AND mpi_id = @_mpi_ID;
SELECT (SELECT COUNT(*) FROM MediaPlans WHERE mpi_id = @_mpi_ID) AS "@_Result",
       (SELECT COUNT(*) FROM MediaPlans_channels WHERE mpc_id = @_mpc_id AND mpc_mpi_id = @_mpi_ID) AS "@_Result2";
