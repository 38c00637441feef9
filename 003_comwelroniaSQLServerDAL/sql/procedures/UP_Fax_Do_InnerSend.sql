-- a fax to a number of this service goes straight into that account's inbox; returns the received fax's ID, 0 when none
insert into recvfax (USER_ID, FAX_FILE, LINE_NUM, RECV_PAGES, CALLER_ID, SERVER_IP)
select u.USER_ID, s.FAX_FILE, u.LINE_NUM, s.FAX_PAGES, s.CALLER_NUM, s.SENDSERVERNAME from sendfax s join Sys_User u on u.LINE_NUM = s.FAX_NUM where s.ID = @ID;
select case when changes() > 0 then last_insert_rowid() else 0 end as ReturnValue;
update sendfax set SEND_STATUS = 2, SEND_TIME = datetime('now', 'localtime') where ID = @ID and exists (select 1 from recvfax where ID = last_insert_rowid());
