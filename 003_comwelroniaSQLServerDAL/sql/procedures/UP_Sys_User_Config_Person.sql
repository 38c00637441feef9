update Sys_User set TRUE_NAME = @True_Name, SENDER = @Sender, SENDERCOMPANY = @SenderCompany, TEL_NUM = @Tel_Num, MOBILE_NUM = @MobileNum,
  EMAIL_ADDR = @Email, CITY = @City, POSTCORD = @PostCord, USER_ADDR = @Address, COMPANY = @Company, USERCODE1 = @UserCode1, USERCODE2 = @UserCode2
where USER_ID = @User_ID;
select changes() as ReturnValue;
