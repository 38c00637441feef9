-- a new number for @ClsID (1 single fax, 2 group fax, 3 charged fax, 4 MMS, 5 group SMS/address file): prefix, date, counter
insert or ignore into Sys_Common_Code (ClsID, Name, IVal, Prefix) values (@ClsID, 'batch', 0, '');
update Sys_Common_Code set IVal = IVal + 1 where ClsID = @ClsID;
select ifnull(Prefix, '') || strftime('%Y%m%d', 'now', 'localtime') || @ClsID || substr('000000' || IVal, -6) as BatchNo
from Sys_Common_Code where ClsID = @ClsID;
