-- Message counts of a login: new (unread), read, not read.
SELECT IFNULL(SUM(msg_read = 0), 0) AS "@nrNew", IFNULL(SUM(msg_read <> 0), 0) AS "@nrRead", IFNULL(SUM(msg_read = 0), 0) AS "@nrNotRead"
FROM sys_Messages WHERE msg_toUser = @UUser AND msg_type = 'message';
