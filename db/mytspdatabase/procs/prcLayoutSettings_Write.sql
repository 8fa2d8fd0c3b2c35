INSERT OR REPLACE INTO sys_LayoutSettings (aria, setare, [user], valoare) VALUES (@aria, @setare, @user, @valoare);
