-- 008 default channel: stores it ('' clears it); @Result is the count of rows changed.
UPDATE sys_dbUsers SET dbu_defach = IFNULL(@m_dbu_defach, ''), dbu_md_date = getdate() WHERE dbu_ID = @m_ID;
SELECT changes() AS "@Result";
