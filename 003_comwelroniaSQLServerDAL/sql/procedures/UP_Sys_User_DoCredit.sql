-- @Result: 0 no such account, 1 ok, 2 frozen, 3 balance below zero, 4 stopped (USER_STATUS 4), 10 wrong password
select ifnull((select case
  when ifnull(PASSWD, '') <> ifnull(@PassWord, '') then 10
  when FREEZE = 1 then 2
  when BALANCE < 0 then 3
  when USER_STATUS = 4 then 4
  else 1 end from Sys_User where USER_ID = @User_ID), 0) as Result;
