-- Record lock: free, or already held by the same cookie -> 0 (LockOk); held by another session -> -1
-- (LockExclusive) with the holder's login, cookie and time.
DELETE FROM sys_Locks WHERE lk_cookie IN (SELECT ck_cookie FROM sys_Cookies WHERE ck_out IS NOT NULL);
INSERT INTO sys_Locks (lk_table, lk_type, lk_loggin, lk_cookie)
SELECT @TableName, @ULockType, @ULockLoggin, @ULockCookie
WHERE NOT EXISTS (SELECT 1 FROM sys_Locks WHERE lk_table = @TableName);
SELECT CASE WHEN lk_cookie = @ULockCookie THEN 0 ELSE -1 END AS "@RETURN_VALUE",
       CASE WHEN lk_cookie = @ULockCookie THEN 0 ELSE -1 END AS "@Rezultat",
       lk_loggin AS "@ULockedLoggin", lk_cookie AS "@ULockedCookie", lk_when AS "@ULockedWhen"
FROM sys_Locks WHERE lk_table = @TableName;
