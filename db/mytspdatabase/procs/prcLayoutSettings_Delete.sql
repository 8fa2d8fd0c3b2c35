DELETE FROM sys_LayoutSettings WHERE aria = @aria AND setare = @setare AND [user] = @user;
