-- faxes received by the server @ServerIP that are not handed on yet (RECV_MARK 0)
select * from recvfax where SERVER_IP = @ServerIP and RECV_MARK = 0 order by ID;
