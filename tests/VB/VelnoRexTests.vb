Imports VelnoRex

Public Class VelnoRexTests
    <Fact>
    Public Sub IntToBcdPutsTensInHighNibble()
        Assert.Equal(ChrW(&H47), New clsgecls().Calc_TransAByte_IntToBCD(47))
    End Sub
End Class
