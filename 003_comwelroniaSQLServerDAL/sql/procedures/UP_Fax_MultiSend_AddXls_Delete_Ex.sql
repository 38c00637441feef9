delete from Fax_MultiSend_AddXls where Code = @Code;
