-- returns the new account's ID (0 when the name is taken)
insert or ignore into Sys_User (USER_ID, PASSWD, USER_TYPE, TRUE_NAME, AREAID, LINE_NUM, EXTENSION, EMAIL_ADDR, MOBILE_NUM, TEL_NUM, USER_ADDR, SENDER, SenderCompany, BALANCE, PUID, C_CODE, UNAME, REMARK, AppCode, CrMan, Commence, OPEN_DATE, TERM_DATE)
values (@USER_ID, @PASSWD, @USER_TYPE, @TRUE_NAME, @AREAID, @LINE_NUM, @EXTENSION, @EMAIL_ADDR, @MOBILE_NUM, @TEL_NUM, @USER_ADDR, @SENDER, @SenderCompany, @BALANCE, @PUID, @C_CODE, @UNAME, @REMARK, @AppCode, @CrMan, @Commence, datetime('now', 'localtime'), datetime('now', 'localtime', '+1 year'));
select case when changes() > 0 then last_insert_rowid() else 0 end as ReturnValue;
