-- faxes of the server @ServerIP whose file is not on that server yet
select 0 as Src, * from sendfax where SENDSERVERNAME = @ServerIP and SEND_STATUS = 0 and ifnull(REMOTE_FILE, '') = '' union all select 1 as Src, * from sendfaxb where SENDSERVERNAME = @ServerIP and SEND_STATUS = 0 and ifnull(REMOTE_FILE, '') = '' order by PRIORITY desc, ID;
