-- one row named as com.welronia.Model.UserInfo's members; the same row for every @ActionCode
select USER_ID as User_ID, USER_TYPE as UserType, BALANCE as Balance, FREEZE as Freeze, TOTAL_RECHARGE_VALUE as Total_Recharge_Value,
  TOTAL_USED_VALUE, OPEN_DATE as OpenDate, TERM_DATE as EndDate, ifnull(AREAID, '') as AreaID, ifnull(LINE_NUM, '') as FaxNum,
  ifnull(EXTENSION, '') as FaxNum_EX, RESEND_TIMES as ResendTimes, ifnull(LOCAL_CSID, '') as Local_CSID, ifnull(SENDER, '') as Sender,
  ifnull(SENDERCOMPANY, '') as SenderCompany, ifnull(TRUE_NAME, '') as True_Name, ifnull(TEL_NUM, '') as Tel_Num,
  ifnull(MOBILE_NUM, '') as MobileNum, ifnull(EMAIL_ADDR, '') as Email, EMAIL_NEED as Email_Need, ifnull(CITY, '') as City,
  ifnull(USER_ADDR, '') as Address, ifnull(POSTCORD, '') as PostCord, ifnull(COMPANY, '') as Company, ifnull(USERCODE1, '') as UserCode1,
  ifnull(USERCODE2, '') as UserCode2, ifnull(MSG_VALUE, '') as Msg_Value, FLAG1 as Flag1, FLAG2 as Flag2, FLAG3 as Flag3, FLAG4 as Flag4, FLAG5 as Flag5,
  (select count(*) from sendfax f where f.USER_ID = u.USER_ID and date(f.SUBMIT_TIME) = date('now', 'localtime')) as TodayFaxCount,
  (select count(*) from recvfax r where r.USER_ID = u.USER_ID and r.VIEW_STATUS = 0 and r.DELETE_MARK = 0) as NotViewRecvCount,
  (select count(*) from recvfax r where r.USER_ID = u.USER_ID and r.DELETE_MARK = 0) as InBoxCount,
  (select count(*) from sendfax f where f.USER_ID = u.USER_ID and f.DELETE_MARK = 0) as OutBoxCount,
  (select count(*) from sendfax f where f.USER_ID = u.USER_ID and f.SEND_STATUS = 1) as SendingCount
from Sys_User u where USER_ID = @User_ID;
