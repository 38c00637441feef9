update Sys_Common_Code set Cyc = @Cyc, Name = @Name, ModelA = @ModelA, ModelB = @ModelB, IVal = @IVal, SVal = @SVal,
  Prefix = @Prefix, IsNew = @IsNew, IsPrefix = @IsPrefix where ClsID = @ClsID;
