delete from Sys_Common_Code where ClsID = @ClsID;
