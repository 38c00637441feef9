update sendfax set SEND_STATUS = 1 where FAX_FILE = @Fax_File;
update sendfaxb set SEND_STATUS = 1 where FAX_FILE = @Fax_File;
