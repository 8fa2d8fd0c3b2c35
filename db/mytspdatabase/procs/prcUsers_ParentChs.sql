-- 008 channels: the channel mode (dbu_channels) of the parent role of @URid; returns 0, or 1 without a parent.
SELECT p.dbu_channels AS "@URCh", p.dbu_ID AS "@URPid", p.dbu_phased AS "@PhasP", CASE WHEN p.dbu_ID IS NULL THEN 1 ELSE 0 END AS "@RETURN_VALUE"
FROM (SELECT 1) x LEFT JOIN sys_dbUsers u ON u.dbu_ID = @URid LEFT JOIN sys_dbUsers p ON p.dbu_ID = u.dbu_pID;
