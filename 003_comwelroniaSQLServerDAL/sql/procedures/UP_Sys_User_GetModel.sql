select * from Sys_User where USER_ID = @User_ID;
