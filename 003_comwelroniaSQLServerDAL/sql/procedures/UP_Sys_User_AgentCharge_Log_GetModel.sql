select * from Sys_User_AgentCharge_Log where GUID = @GUID;
