-- as UP_Fax_GetTotayList over all days, narrowed by @Condition (" where ...") when given
select 'select * from (select * from (select 0 as Src, * from sendfax union all select 1 as Src, * from sendfaxb) where USER_ID = @User_ID and (@IsVoice = 3 or Src = @IsVoice)
  and (@ActionCode = 35 or SEND_STATUS = case @ActionCode when 5 then 1 when 10 then 2 when 15 then 5 when 25 then 0 when 30 then 3 else -99 end)) ' || ifnull(@Condition, '')
  || ' order by ID desc limit @PageSize offset (max(@PageIndex, 1) - 1) * @PageSize;'
  || ' select count(*) as Rows, (count(*) + @PageSize - 1) / @PageSize as Pages from (select * from (select 0 as Src, * from sendfax union all select 1 as Src, * from sendfaxb) where USER_ID = @User_ID and (@IsVoice = 3 or Src = @IsVoice)
  and (@ActionCode = 35 or SEND_STATUS = case @ActionCode when 5 then 1 when 10 then 2 when 15 then 5 when 25 then 0 when 30 then 3 else -99 end)) ' || ifnull(@Condition, '') || ';' as EXEC;
