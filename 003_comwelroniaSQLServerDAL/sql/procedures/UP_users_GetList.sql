select * from users order by id;
