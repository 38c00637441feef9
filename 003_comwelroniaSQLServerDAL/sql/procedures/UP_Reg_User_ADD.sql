-- returns the new registration's id (0 when the name is taken)
insert or ignore into users (username, tel, mobilenum, email, address, postcord, company, city, password, answer, user_type, usernames, Areaid, Line_Num, c_code, descr, CHECKCODE, UNAME, COMMENCE, UserCode1, UserCode2, AppCode, ipaddress)
values (@username, @tel, @mobilenum, @email, @address, @postcord, @company, @city, @password, @answer, @user_type, @usernames, @Areaid, @Line_Num, @c_code, @descr, @CHECKCODE, @UNAME, @COMMENCE, @UserCode1, @UserCode2, @AppCode, @IPAddress);
select case when changes() > 0 then last_insert_rowid() else 0 end as ReturnValue;
