-- 008 CUser.GetUserData: the whole user row.
SELECT * FROM sys_dbUsers WHERE dbu_ID = @UID;
