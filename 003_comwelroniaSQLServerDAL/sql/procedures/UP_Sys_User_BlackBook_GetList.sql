select ID, AppCode, User_ID, Line_Num, CrDate from Sys_User_BlackBook where User_ID = @User_ID order by ID;
