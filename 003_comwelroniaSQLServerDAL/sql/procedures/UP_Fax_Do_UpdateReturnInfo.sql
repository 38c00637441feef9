update sendfax set FLAG = 1 where ID = @ID and ifnull(AppCode, '') = ifnull(@AppCode, '');
