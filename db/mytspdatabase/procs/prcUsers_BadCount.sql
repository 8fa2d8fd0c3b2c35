-- 008 login: stores the count of failed logins; @WithLock = 1 locks the account (dbu_status 1). @Result 0.
UPDATE sys_dbUsers SET dbu_badcount = @BadCount, dbu_status = CASE WHEN @WithLock = 1 THEN 1 ELSE dbu_status END,
       dbu_md_date = getdate()
WHERE dbu_ID = @UID;
SELECT 0 AS "@Result";
