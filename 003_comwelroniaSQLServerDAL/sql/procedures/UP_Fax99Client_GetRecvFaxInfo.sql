select ID, USER_ID, FAX_FILE, LINE_NUM, EXTENSION, CALLER_ID, RECV_PAGES, RECV_TIME from recvfax where ID = @ID;
update recvfax set VIEW_STATUS = 1, DOWN_MARK = 1 where ID = @ID;
