insert into Fax_MultiSend_AddressList (Code, ID, User_ID, CONTACTOR, FAX_NUMBER, COMPANY, OrderID) values (@Code, @ID, @User_ID, @CONTACTOR, @FAX_NUMBER, @COMPANY, @OrderID);
select last_insert_rowid() as ReturnValue;
