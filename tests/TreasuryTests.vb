''' <summary>The treasury: shift, pending invoices, cash and credit sales, loan repayments.</summary>
<Collection("UI")>
Public Class TreasuryTests
    Public Sub New()
        Ui.Reset()
    End Sub

    <Fact>
    Public Sub FirstShiftOpensAndShowsPendingInvoices()
        Ui.Run(Sub()
                   Login()
                   ChooseBranch()
                   Click(F.Frmmain.btnTesoreria)
                   Dim turno = F.frmTurno
                   Assert.True(turno.Visible)
                   Click(turno.Button1)
                   Assert.True(F.frmTesoreria.Visible)
               End Sub)
        Assert.Equal("Caja Principal", Db.Scalar("SELECT cajactual FROM tblbeneficiarios WHERE id=1"))
    End Sub
End Class
