insert into Sys_Common_ServerList (ServerID, ClsID, Priority, ServerName, AppUrl, ServerIP, Counts, ServerMaster, Moblie, Email,
  SouServer, SouFile, DesServer, DesFile, FileTranType, LastDate, Descript, Sts)
values (@ServerID, @ClsID, @Priority, @ServerName, @AppUrl, @ServerIP, @Counts, @ServerMaster, @Moblie, @Email,
  @SouServer, @SouFile, @DesServer, @DesFile, @FileTranType, @LastDate, @Descript, @Sts);
