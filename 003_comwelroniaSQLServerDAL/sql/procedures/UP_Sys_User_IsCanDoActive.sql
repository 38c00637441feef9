-- @Flag: 0 the registration can be activated, 2 already active, 3 not registered or wrong check code
select case
  when exists (select 1 from Sys_User where USER_ID = @User_ID) then 2
  when not exists (select 1 from users where username = @User_ID and ifnull(CHECKCODE, '') = ifnull(@CheckCode, '')) then 3
  else 0 end as Flag;
