update Sys_User set FLAG1 = @Flag1, FLAG2 = @Flag2, FLAG3 = @Flag3, FLAG4 = @Flag4, FLAG5 = @Flag5, MOBILE_NUM = @Mobile
where USER_ID = @User_ID;
select changes() as ReturnValue;
