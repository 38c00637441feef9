delete from Fax_MultiSend_AddXls where ID = @ID;
