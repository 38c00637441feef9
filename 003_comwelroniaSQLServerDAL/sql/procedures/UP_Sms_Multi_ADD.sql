insert into Sms_Multi (User_ID, Count, Mobile, Content, SendType) values (@User_ID, @Count, @Mobile, @Content, @SendType);
select last_insert_rowid() as ReturnValue;
