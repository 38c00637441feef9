-- the ID of the account whose fax number is @Fax_Num (a fax sent inside), else 0
select ifnull((select ID from Sys_User where LINE_NUM = @Fax_Num), 0) as ReturnValue;
