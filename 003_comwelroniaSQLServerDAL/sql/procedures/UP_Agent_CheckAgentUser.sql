-- @Result 1 usable, 2 the extension is not usable, 0 the account is not usable.
-- No @Agent: the account @User_ID with its password; else the extension @Agent of that account with the extension's password.
select case
  when trim(ifnull(@Agent, '')) = '' then
    case when exists (select 1 from Sys_User where USER_ID = @User_ID and ifnull(PASSWD, '') = ifnull(@PassWord, '') and FREEZE = 0) then 1 else 0 end
  when exists (select 1 from agent a join Sys_User u on u.ID = a.puid
    where a.user_id = trim(@Agent) and u.USER_ID = @User_ID and ifnull(a.passwd, '') = ifnull(@PassWord, '')) then
    case when exists (select 1 from agent where user_id = trim(@Agent) and user_status = 1) then 1 else 2 end
  else 0 end as Result;
