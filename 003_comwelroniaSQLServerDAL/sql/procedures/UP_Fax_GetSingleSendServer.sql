-- the single-send server (ClsID 1, Sts 1) with the fewest faxes waiting or sending
select s.AppUrl, (select count(*) from sendfax f where f.SENDSERVERNAME = s.AppUrl and f.SEND_STATUS in (0, 1)) as FileCount
from Sys_Common_ServerList s where s.ClsID = 1 and s.Sts = 1 order by FileCount, s.Priority limit 1;
