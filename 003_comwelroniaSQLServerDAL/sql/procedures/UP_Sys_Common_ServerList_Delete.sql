delete from Sys_Common_ServerList where ServerID = @ServerID;
select changes() as ReturnValue;
