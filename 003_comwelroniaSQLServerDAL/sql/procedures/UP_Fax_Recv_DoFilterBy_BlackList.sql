update recvfax set DELETE_MARK = 1 where USER_ID = @User_ID and DELETE_MARK = 0
  and CALLER_ID in (select Line_Num from Sys_User_BlackBook where User_ID = @User_ID);
