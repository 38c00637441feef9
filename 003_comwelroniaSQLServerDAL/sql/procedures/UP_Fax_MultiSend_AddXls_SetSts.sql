update Fax_MultiSend_AddXls set Sts = @Sts where ID = @ID;
