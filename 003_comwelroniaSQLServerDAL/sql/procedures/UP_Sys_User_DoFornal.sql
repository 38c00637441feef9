update Sys_User set TEST_MARK = 0 where USER_ID = @User_ID;
select changes() as ReturnValue;
