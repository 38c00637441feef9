-- @where comes whole (" where ..."), @order_by without "order by" (else @primary_key); pages count from 1
select 'select ' || @select_list || ' from ' || @table_name || ' ' || ifnull(@where, '')
  || ' order by ' || ifnull(nullif(@order_by, ''), @primary_key)
  || ' limit ' || @page_size || ' offset ' || ((max(@page_index, 1) - 1) * @page_size) as EXEC;
