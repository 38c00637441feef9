-- @Flag 1: all the user's numbers, else the one @ID
delete from Sys_User_BlackBook where User_ID = @User_ID and (@Flag = 1 or ID = @ID);
select changes() as ReturnValue;
