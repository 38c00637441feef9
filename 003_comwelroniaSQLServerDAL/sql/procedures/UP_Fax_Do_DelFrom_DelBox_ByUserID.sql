-- empties the user's deleted box (DELETE_MARK 1) of faxes older than @Day days: @Src 0 sent (@Batch 2 group-fax items), 1 received;
-- @ID, when given, only that fax
delete from sendfax where @Src = 0 and @Batch <> 2 and USER_ID = @User_ID and DELETE_MARK = 1 and (ifnull(@ID, '') = '' or ID = @ID)
  and SUBMIT_TIME <= datetime('now', 'localtime', '-' || @Day || ' days');
delete from sendfaxb where @Src = 0 and @Batch = 2 and USER_ID = @User_ID and DELETE_MARK = 1 and (ifnull(@ID, '') = '' or ID = @ID)
  and SUBMIT_TIME <= datetime('now', 'localtime', '-' || @Day || ' days');
delete from recvfax where @Src = 1 and USER_ID = @User_ID and DELETE_MARK = 1 and (ifnull(@ID, '') = '' or ID = @ID)
  and RECV_TIME <= datetime('now', 'localtime', '-' || @Day || ' days');
