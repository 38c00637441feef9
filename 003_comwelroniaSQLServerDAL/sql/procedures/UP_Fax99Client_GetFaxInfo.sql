-- the user's single faxes, of one batch and/or a list of IDs ("1,2,3") when given
select ID, BatchNo, OrderID, MINUTES, SECONDS, USED_VALUE, SEND_STATUS, FAILED_REASON, SENT_PAGES, MULTI_SEND, SUBMIT_TIME, FAX_FILE
from sendfax where USER_ID = @User_ID and (ifnull(@BatchNo, '') = '' or BatchNo = @BatchNo)
  and (ifnull(@IDList, '') = '' or instr(',' || replace(@IDList, ' ', '') || ',', ',' || ID || ',') > 0) order by ID;
