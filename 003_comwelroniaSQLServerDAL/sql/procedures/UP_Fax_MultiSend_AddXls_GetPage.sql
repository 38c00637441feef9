-- @Flag 1: the count (Total) of the user's address files; else the page @PageIndex (from 1), newest first
select case when @Flag = 1 then 'select count(*) as Total from Fax_MultiSend_AddXls where USER_ID = @User_ID;'
  else 'select * from Fax_MultiSend_AddXls where USER_ID = @User_ID order by ID desc limit @PageSize offset (max(@PageIndex, 1) - 1) * @PageSize;' end as EXEC;
