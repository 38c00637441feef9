update sendfax set SEND_STATUS = @Send_Status where BatchNo = @BatchNo;
