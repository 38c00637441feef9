select * from Fax_MultiSend_AddXls where USER_ID = @User_ID and Sts = @Sts and IsAuto = @IsAuto order by ID;
