-- 008 frmPassword: the new password (SHA-512 hex), changed now, no forced change any more; @Result 1 when stored.
UPDATE sys_dbUsers SET dbu_passw = @new, dbu_pass = getdate(), dbu_change = 0, dbu_badcount = 0, dbu_md_date = getdate() WHERE dbu_ID = @UID;
SELECT changes() AS "@Result";
