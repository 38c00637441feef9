update recvfax set EMAIL_MARK = 1 where ID = @ID;
