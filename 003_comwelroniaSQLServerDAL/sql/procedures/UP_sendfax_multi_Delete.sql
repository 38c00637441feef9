delete from sendfax_multi where ID = @ID;
