select ID, Title, Content, CrDate from Web_Notice order by ID desc;
