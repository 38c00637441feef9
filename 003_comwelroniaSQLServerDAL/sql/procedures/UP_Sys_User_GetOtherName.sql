-- @ClsID 0: the account an extension (agent) belongs to; 1: the account itself; 2: the account of a fax number
select ifnull(case @ClsID
  when 0 then (select u.USER_ID from agent a join Sys_User u on u.ID = a.puid where a.user_id = @Name)
  when 1 then (select USER_ID from Sys_User where USER_ID = @Name)
  else (select USER_ID from Sys_User where LINE_NUM = @Name) end, '') as User_ID;
