insert into Fax_MultiSend_AddXls (USER_ID, XLS_NAME, ADDR_AMOUNT, SysFile, Descript, TName, Title, Code, CrDate, IsAuto, Sts) values (@USER_ID, @XLS_NAME, @ADDR_AMOUNT, @SysFile, @Descript, @TName, @Title, @Code, @CrDate, @IsAuto, @Sts);
select last_insert_rowid() as ReturnValue;
