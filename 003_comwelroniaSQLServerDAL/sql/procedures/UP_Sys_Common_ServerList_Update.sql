update Sys_Common_ServerList set ClsID = @ClsID, Priority = @Priority, ServerName = @ServerName, AppUrl = @AppUrl,
  ServerIP = @ServerIP, Counts = @Counts, ServerMaster = @ServerMaster, Moblie = @Moblie, Email = @Email, SouServer = @SouServer,
  SouFile = @SouFile, DesServer = @DesServer, DesFile = @DesFile, FileTranType = @FileTranType, LastDate = @LastDate,
  Descript = @Descript, Sts = @Sts where ServerID = @ServerID;
select changes() as ReturnValue;
