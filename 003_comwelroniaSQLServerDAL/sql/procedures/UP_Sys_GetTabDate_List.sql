-- @whereSQL comes whole (" where ..."), @orderSQL without "order by"
select 'select ' || @displycol || ' from ' || @tabName || ' ' || ifnull(@whereSQL, '')
  || case when ifnull(@orderSQL, '') <> '' then ' order by ' || @orderSQL else '' end as EXEC;
