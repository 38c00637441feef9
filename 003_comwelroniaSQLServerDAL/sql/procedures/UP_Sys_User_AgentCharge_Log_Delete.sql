delete from Sys_User_AgentCharge_Log where GUID = @GUID;
select changes() as ReturnValue;
