update sendfax set REMOTE_FILE = @Remote_File, SEND_STATUS = @Send_Status, FAILED_REASON = @Failed_Reason, SENT_PAGES = @Pages,
  SEND_TIME = case when @Send_Status in (2, 3) then datetime('now', 'localtime') else SEND_TIME end where FAX_FILE = @Fax_File;
update sendfaxb set REMOTE_FILE = @Remote_File, SEND_STATUS = @Send_Status, FAILED_REASON = @Failed_Reason, SENT_PAGES = @Pages,
  SEND_TIME = case when @Send_Status in (2, 3) then datetime('now', 'localtime') else SEND_TIME end where FAX_FILE = @Fax_File;
