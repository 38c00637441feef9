-- one page of @tblName ordered by @fldName (@OrderType 1 descending); @strWhere without "where"; @IsReCount 1 gives the count
select 'select * from ' || @tblName || case when ifnull(@strWhere, '') <> '' then ' where ' || @strWhere else '' end
  || ' order by ' || @fldName || case when @OrderType = 1 then ' desc' else '' end
  || ' limit ' || @PageSize || ' offset ' || ((max(@PageIndex, 1) - 1) * @PageSize) || ';'
  || case when @IsReCount = 1 then ' select count(*) as Total from ' || @tblName
       || case when ifnull(@strWhere, '') <> '' then ' where ' || @strWhere else '' end || ';' else '' end as EXEC;
