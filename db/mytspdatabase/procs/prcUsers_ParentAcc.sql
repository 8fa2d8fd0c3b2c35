-- 008 rights: the dbu_acc of the parent role of @URid, its ID and whether it passes rights down (dbu_phased);
-- returns 0, or 1 when @URid has no parent.
SELECT p.dbu_acc AS "@URAcc", p.dbu_ID AS "@URPid", p.dbu_phased AS "@PhasP", CASE WHEN p.dbu_ID IS NULL THEN 1 ELSE 0 END AS "@RETURN_VALUE"
FROM (SELECT 1) x LEFT JOIN sys_dbUsers u ON u.dbu_ID = @URid LEFT JOIN sys_dbUsers p ON p.dbu_ID = u.dbu_pID;
