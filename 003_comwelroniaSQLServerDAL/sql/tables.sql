-- The fax service's tables (SQLite). The SQL Server stand-in (stubs/SqlClient) runs this file when it
-- opens a database file that does not exist yet. Dates are text 'yyyy-MM-dd HH:mm:ss' (varchar columns).

-- system administrators (Admin_User)
create table tabuser (id integer primary key autoincrement, uid varchar(50) unique, pwd varchar(50), depname varchar(50), uname varchar(50),
  address varchar(100), tel varchar(30), optype varchar(50), wtype int default 0, addtime varchar(30) default (datetime('now','localtime')),
  menu varchar(500), compname varchar(100), flag int default 0);

-- registrations (Reg_User), activated into Sys_User
create table users (id integer primary key autoincrement, username nvarchar(80) unique, tel nvarchar(30), mobilenum nvarchar(30),
  email nvarchar(100), address nvarchar(200), postcord nvarchar(10), company nvarchar(100), city nvarchar(50), password nvarchar(50),
  ask nvarchar(100), answer nvarchar(100), regdate varchar(30) default (datetime('now','localtime')), pwd nvarchar(50), User_Type int default 0,
  price nvarchar(20), usernames nvarchar(50), how nvarchar(50), Areaid nvarchar(10), Line_Num nvarchar(30), c_code nvarchar(20), descr text,
  user_status int default 0, CHECKCODE nvarchar(20), UNAME varchar(40), COMMENCE int, ipaddress varchar(50), deltype int, delreason int,
  deldate varchar(30), delmemo text, UserCode1 varchar(50), UserCode2 varchar(50), AppCode varchar(20));

-- fax accounts
create table Sys_User (ID integer primary key autoincrement, USER_ID varchar(80) unique not null, PASSWD varchar(50), PASSWD_MOBILE varchar(50),
  USER_TYPE int default 0, USER_STATUS int default 1, TRUE_NAME nvarchar(50), AREAID varchar(10), LINE_NUM varchar(30), EXTENSION varchar(30),
  EMAIL_NEED int default 0, EMAIL_ADDR varchar(100), EMAIL_SERVER varchar(100), PERMISSION int default 0, RESEND_TIMES int default 3,
  RESEND_DELAY int default 5, OPEN_DATE varchar(30), TERM_DATE varchar(30), SMS_NEED int default 0, MSG_VALUE varchar(50), MOBILE_NUM varchar(30),
  LOCAL_CSID varchar(50), SENDER nvarchar(50), SENDERCOMPANY nvarchar(100), PAGE_LINES int default 0, SEND_VOICE varchar(50), RECV_VOICE varchar(50),
  TOTAL_RECHARGE_VALUE int default 0, TOTAL_TRANSFER_VALUE int default 0, TOTAL_USED_VALUE int default 0, FREEZE int default 0,
  BALANCE int default 0, PAY_TYPE int default 0, TEL_NUM varchar(30), USER_ADDR nvarchar(200), PRIORITY int default 0, ZUYONG int default 0,
  TOTAL_ZY int default 0, PUID int default 0, TEST_MARK int default 1, C_CODE varchar(20), UNAME varchar(40), REMARK nvarchar(200), GUID varchar(36),
  TOTAL_RECV_VALUE int default 0, TOTAL_SMS_VALUE int default 0, NUM_TYPE int default 0, APPCODE varchar(20), CRMAN varchar(30), COMMENCE int,
  CITY nvarchar(50), POSTCORD varchar(10), COMPANY nvarchar(100), USERCODE1 varchar(50), USERCODE2 varchar(50),
  FLAG1 int default 0, FLAG2 int default 0, FLAG3 int default 0, FLAG4 int default 0, FLAG5 int default 0);

-- sub accounts (extensions) of a Sys_User (puid = Sys_User.ID)
create table agent (id integer primary key autoincrement, user_id varchar(80) unique, passwd varchar(50), puid int, user_status int default 1,
  line_num varchar(30), c_code varchar(20));

create table Sys_User_BlackBook (ID integer primary key autoincrement, AppCode varchar(20), User_ID varchar(80), Line_Num varchar(30),
  CrDate varchar(30) default (datetime('now','localtime')));

-- single faxes (sendfax) and group-fax items (sendfaxb) share one layout
create table sendfax (ID integer primary key autoincrement, SEND_ID int default 0, USER_ID varchar(80), FAX_FILE nvarchar(200), USER_FILE nvarchar(200),
  FAX_NUM varchar(30), CALLER_NUM varchar(30), SEND_STATUS int default 0, FAILED_REASON int default 0, FREEZE int default 0, REMOTE_CSID nvarchar(50),
  REMOTE_FILE nvarchar(200), SUBMIT_TIME varchar(30) default (datetime('now','localtime')), SEND_TIME varchar(30), SENDER nvarchar(50), RECEIVER nvarchar(50),
  FROM_COMPANY nvarchar(100), TO_COMPANY nvarchar(100), RESEND_TIMES int default 0, RESEND_DELAY int default 0, LOCAL_CSID nvarchar(50),
  VIEW_STATUS int default 0, APPROVAL nvarchar(50), DELETE_MARK int default 0, FAX_PAGES int default 0, SENT_PAGES int default 0, SECONDS int default 0,
  MINUTES int default 0, RATE int default 0, USED_VALUE int default 0, STATUS_CHANGE int default 0, PRIORITY int default 0, MULTI_SEND int default 0,
  PAGE_HEAD int default 0, SEND_VOICE nvarchar(50), SEND_REMOTE int default 0, SENDSERVERNAME nvarchar(100), AGENT_MARK int default 0,
  MOBILE_NUM varchar(30), REMARK1 nvarchar(200), REMARK2 nvarchar(200), FLAG int default 0, addflag int default 0, AddrID int default 0,
  DoKey varchar(36), OrderID int default 0, BatchNo varchar(50), AppCode varchar(20));
create table sendfaxb (ID integer primary key autoincrement, SEND_ID int default 0, USER_ID varchar(80), FAX_FILE nvarchar(200), USER_FILE nvarchar(200),
  FAX_NUM varchar(30), CALLER_NUM varchar(30), SEND_STATUS int default 0, FAILED_REASON int default 0, FREEZE int default 0, REMOTE_CSID nvarchar(50),
  REMOTE_FILE nvarchar(200), SUBMIT_TIME varchar(30) default (datetime('now','localtime')), SEND_TIME varchar(30), SENDER nvarchar(50), RECEIVER nvarchar(50),
  FROM_COMPANY nvarchar(100), TO_COMPANY nvarchar(100), RESEND_TIMES int default 0, RESEND_DELAY int default 0, LOCAL_CSID nvarchar(50),
  VIEW_STATUS int default 0, APPROVAL nvarchar(50), DELETE_MARK int default 0, FAX_PAGES int default 0, SENT_PAGES int default 0, SECONDS int default 0,
  MINUTES int default 0, RATE int default 0, USED_VALUE int default 0, STATUS_CHANGE int default 0, PRIORITY int default 0, MULTI_SEND int default 0,
  PAGE_HEAD int default 0, SEND_VOICE nvarchar(50), SEND_REMOTE int default 0, SENDSERVERNAME nvarchar(100), AGENT_MARK int default 0,
  MOBILE_NUM varchar(30), REMARK1 nvarchar(200), REMARK2 nvarchar(200), FLAG int default 0, addflag int default 0, AddrID int default 0,
  DoKey varchar(36), OrderID int default 0, BatchNo varchar(50), AppCode varchar(20));

-- group-fax templates
create table sendfax_multi (ID integer primary key autoincrement, USER_ID varchar(80), FAX_FILE nvarchar(200), USER_FILE nvarchar(200), FAX_NUM varchar(30),
  CALLER_NUM varchar(30), SEND_STATUS int default 0, REMOTE_CSID nvarchar(50), REMOTE_FILE nvarchar(200), SUBMIT_TIME varchar(30) default (datetime('now','localtime')),
  SEND_TIME varchar(30), SENDER nvarchar(50), RECEIVER nvarchar(50), FROM_COMPANY nvarchar(100), TO_COMPANY nvarchar(100), RESEND_TIMES int default 0,
  RESEND_DELAY int default 0, LOCAL_CSID nvarchar(50), VIEW_STATUS int default 0, APPROVAL nvarchar(50), DELETE_MARK int default 0, FAX_PAGES int default 0,
  SENT_PAGES int default 0, SECONDS int default 0, MINUTES int default 0, RATE int default 0, USED_VALUE int default 0, STATUS_CHANGE int default 0,
  PRIORITY int default 0, MULTI_SEND int default 0, PAGE_HEAD int default 0, SEND_VOICE nvarchar(50), SEND_REMOTE int default 0, SENDSERVERNAME nvarchar(100),
  AGENT_MARK int default 0, MOBILE_NUM varchar(30), REMARK1 nvarchar(200), REMARK2 nvarchar(200), FLAG int default 0, addflag int default 0,
  AddrID int default 0, DoKey varchar(36), BatchNo varchar(50), AppCode varchar(20));

create table Fax_MultiSend_AddXls (ID integer primary key autoincrement, USER_ID varchar(80), XLS_NAME nvarchar(200), ADDR_AMOUNT int default 0,
  SysFile nvarchar(200), Descript nvarchar(200), TName varchar(20), Title nvarchar(100), Code varchar(50), CrDate varchar(30), IsAuto int default 0, Sts int default 0);
create table Fax_MultiSend_AddressList (AddressID integer primary key autoincrement, Code varchar(50), ID int, User_ID varchar(80), CONTACTOR nvarchar(50),
  FAX_NUMBER varchar(30), COMPANY nvarchar(100), OrderID int default 0);
create table Fax_Batch_Logs (BatchNo varchar(50) primary key, User_ID varchar(80), SDate varchar(30) default (datetime('now','localtime')), EDate varchar(30),
  TotalNum int default 0, Successful int default 0, Failed int default 0, ServerIP varchar(50), TName varchar(20), AddrID int default 0);

create table recvfax (ID integer primary key autoincrement, USER_ID varchar(80), FAX_FILE nvarchar(200), RECV_TIME varchar(30) default (datetime('now','localtime')),
  LINE_NUM varchar(30), EXTENSION varchar(30), RECV_PAGES int default 0, REMOTE_CSID nvarchar(50), FAX_DESCRIBE nvarchar(200), VIEW_MARK int default 0,
  PRINT_NEED int default 0, PRINT_MARK int default 0, EMAIL_NEED int default 0, EMAIL_MARK int default 0, SMS_NEED int default 0, SMS_MARK int default 0,
  CALLER_ID varchar(30), FOLDER_ID int default 0, VIEW_STATUS int default 0, DESCRIBE nvarchar(200), DELETE_MARK int default 0, RECV_MARK int default 0,
  SERVER_IP varchar(50), flag int default 0, DOWN_MARK int default 0);

create table Sms_Multi (ID integer primary key autoincrement, User_ID varchar(80), Count int default 0, Mobile varchar(1000), Content nvarchar(500),
  SendType int default 0, Send_Time varchar(30) default (datetime('now','localtime')), Sts int default 0);

-- numbering (UP_Sys_Common_Code_Get_New counts IVal up per ClsID)
create table Sys_Common_Code (ClsID int primary key, Cyc varchar(20), Name varchar(100), ModelA int default 0, ModelB int default 0, IVal int default 0,
  SVal varchar(50), Prefix varchar(10) default '', IsNew int default 0, IsPrefix int default 0);

create table Sys_Common_ServerList (ServerID int primary key, ClsID int, Priority int default 0, ServerName varchar(50), AppUrl varchar(100),
  ServerIP varchar(50), Counts int default 0, ServerMaster varchar(50), Moblie varchar(50), Email varchar(50), SouServer varchar(50), SouFile varchar(50),
  DesServer varchar(50), DesFile varchar(50), FileTranType int default 0, LastDate varchar(30), Descript varchar(50), Sts int default 1);

create table Sys_User_AgentCharge_Log (GUID char(36) primary key, ID int, User_ID varchar(80), Total_In_Value int, Total_Local_Value int, Total_Long_Value int,
  Total_Out_Value int, Total_Hire_Value int, Total_Msg_Value int, Total_Value int, Real_In_Value int, Real_Local_Value int, Real_Long_Value int,
  Real_Out_Value int, Real_Hire_Value int, Real_Msg_Value int, Real_Total_Value int, Pay_Model int, Remark varchar(400), CrMan varchar(20),
  CrDate varchar(30) default (datetime('now','localtime')), CheckMan varchar(20), CheckDate varchar(30), Sts int default 0);

create table Web_Notice (ID integer primary key autoincrement, Title nvarchar(100), Content nvarchar(2000), CrDate varchar(30) default (datetime('now','localtime')));

-- seed: the single-send fax server on this machine (UP_Fax_GetSingleSendServer)
insert into Sys_Common_ServerList (ServerID, ClsID, Priority, ServerName, AppUrl, ServerIP, Sts) values (1, 1, 0, 'local', '127.0.0.1', '127.0.0.1', 1);
