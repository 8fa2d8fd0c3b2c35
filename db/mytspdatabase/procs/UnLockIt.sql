-- Releases the session's lock: 0, or -998 (LockNotLocked) when it held none.
DELETE FROM sys_Locks WHERE lk_table = @TableName AND lk_cookie = @ULockCookie;
SELECT CASE WHEN changes() > 0 THEN 0 ELSE -998 END AS "@RETURN_VALUE", CASE WHEN changes() > 0 THEN 0 ELSE -998 END AS "@Rezultat";
