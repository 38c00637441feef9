-- one group-fax item (sendfaxb) a recipient: the template of @BatchNo, the addresses of its address file (AddrID);
-- each item's file is the recipient's own copy, AddressID_ before the template's file name (the web service stores it)
insert into sendfaxb (USER_ID, FAX_FILE, USER_FILE, FAX_NUM, CALLER_NUM, SEND_STATUS, SENDER, RECEIVER, FROM_COMPANY, TO_COMPANY, RESEND_TIMES,
  RESEND_DELAY, LOCAL_CSID, APPROVAL, PRIORITY, MULTI_SEND, PAGE_HEAD, SEND_VOICE, SEND_REMOTE, SENDSERVERNAME, MOBILE_NUM, REMARK1, REMARK2,
  addflag, AddrID, OrderID, BatchNo, AppCode, SEND_TIME)
select t.USER_ID, a.AddressID || '_' || t.FAX_FILE, t.USER_FILE, a.FAX_NUMBER, t.CALLER_NUM, 0, t.SENDER, a.CONTACTOR, t.FROM_COMPANY, a.COMPANY, t.RESEND_TIMES,
  t.RESEND_DELAY, t.LOCAL_CSID, t.APPROVAL, t.PRIORITY, t.ID, t.PAGE_HEAD, t.SEND_VOICE, t.SEND_REMOTE, t.SENDSERVERNAME, t.MOBILE_NUM, t.REMARK1, t.REMARK2,
  t.addflag, t.AddrID, a.OrderID, t.BatchNo, t.AppCode, t.SEND_TIME
from sendfax_multi t join Fax_MultiSend_AddXls x on x.ID = t.AddrID join Fax_MultiSend_AddressList a on a.Code = x.Code
where t.BatchNo = @BatchNo order by a.OrderID;
select changes() as ReturnValue;
