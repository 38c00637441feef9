insert into Fax_Batch_Logs (BatchNo, User_ID, TotalNum, ServerIP, TName, AddrID) values (@BatchNo, @User_ID, @TotalNum, @ServerIP, @TName, @AddrID);
select changes() as ReturnValue;
