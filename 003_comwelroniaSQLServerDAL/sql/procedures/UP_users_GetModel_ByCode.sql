select * from users where username = @UserName;
