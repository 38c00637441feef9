-- makes the fax account of a registration; @Flag 1 done, 0 nothing to activate
insert or ignore into Sys_User (USER_ID, PASSWD, USER_TYPE, TRUE_NAME, AREAID, LINE_NUM, EMAIL_ADDR, MOBILE_NUM, TEL_NUM, USER_ADDR,
  CITY, POSTCORD, COMPANY, C_CODE, UNAME, REMARK, PUID, APPCODE, CRMAN, COMMENCE, USERCODE1, USERCODE2, OPEN_DATE, TERM_DATE)
select username, password, @User_Type, usernames, ifnull(@AreaID, Areaid), ifnull(nullif(@line_num, ''), Line_Num), email, mobilenum, tel, address,
  city, postcord, company, c_code, UNAME, @Remark, @PUID, @AppCode, @CrMan, @Commence, UserCode1, UserCode2,
  datetime('now', 'localtime'), datetime('now', 'localtime', '+1 year')
from users where username = @User_ID;
select case when changes() > 0 then 1 else 0 end as Flag;
update users set user_status = 1 where username = @User_ID;
