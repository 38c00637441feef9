select * from Sys_Common_ServerList where ServerID = @ServerID;
