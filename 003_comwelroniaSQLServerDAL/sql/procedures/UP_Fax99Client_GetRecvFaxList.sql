-- @Flag 1 all, 2 not viewed, 3 viewed; dates are optional
select ID, LINE_NUM, CALLER_ID, RECV_PAGES, RECV_TIME, VIEW_STATUS from recvfax
where USER_ID = @User_ID and DELETE_MARK = 0 and (ifnull(@SDate, '') = '' or RECV_TIME >= @SDate) and (ifnull(@EDate, '') = '' or RECV_TIME <= @EDate)
  and (@Flag = 1 or (@Flag = 2 and VIEW_STATUS = 0) or (@Flag = 3 and VIEW_STATUS = 1)) order by ID;
