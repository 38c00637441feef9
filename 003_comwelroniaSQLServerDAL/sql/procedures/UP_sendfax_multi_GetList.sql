select * from sendfax_multi order by ID;
