insert into Sys_User_BlackBook (AppCode, User_ID, Line_Num) values (@AppCode, @User_ID, @Line_Num);
select last_insert_rowid() as ReturnValue;
