insert into Sys_Common_Code (ClsID, Cyc, Name, ModelA, ModelB, IVal, SVal, Prefix, IsNew, IsPrefix)
values (@ClsID, @Cyc, @Name, @ModelA, @ModelB, @IVal, @SVal, @Prefix, @IsNew, @IsPrefix);
