-- the user's single faxes, of one batch and/or a list of IDs ("1,2,3") when given; with a batch, its group-fax items too
select ID, BatchNo, OrderID, MINUTES, SECONDS, USED_VALUE, SEND_STATUS, FAILED_REASON, SENT_PAGES, MULTI_SEND, SUBMIT_TIME, FAX_FILE
from (select * from sendfax where ifnull(@BatchNo, '') = '' or BatchNo = @BatchNo union all select * from sendfaxb where BatchNo = @BatchNo) where USER_ID = @User_ID
  and (ifnull(@IDList, '') = '' or instr(',' || replace(@IDList, ' ', '') || ',', ',' || ID || ',') > 0) order by ID;
