select * from Sys_Common_Code order by ClsID;
