update Sys_User set EMAIL_NEED = @ClsID, EMAIL_ADDR = @Email where USER_ID = @User_ID;
select changes() as ReturnValue;
