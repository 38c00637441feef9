-- @ClsID 5 the mobile login password, 10 the account password; -10 when the old one is wrong
update Sys_User set PASSWD = case when @ClsID = 5 then PASSWD else @NewPwd end,
  PASSWD_MOBILE = case when @ClsID = 5 then @NewPwd else PASSWD_MOBILE end
where USER_ID = @User_ID and ifnull(case when @ClsID = 5 then PASSWD_MOBILE else PASSWD end, '') = ifnull(@OldPwd, '');
select case when changes() > 0 then 1 else -10 end as ReturnValue;
