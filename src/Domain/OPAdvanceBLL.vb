Namespace Cylaza.Mediware.CAS.Domain
    Public Class OPAdvanceBLL
        Private ReadOnly db As New ClassDbFunctions

        Public Function GetBankDetails() As DataTable
            Return db.GetDataTable("select bkc_code, bkc_desc from bank order by bkc_desc")
        End Function

        Public Function GetBankPaymentDetails() As DataTable
            Return db.GetDataTable("select bp_code, bpc_paytypes from bankpayment order by bpc_paytypes")
        End Function

        ''' <summary>Card swipe machines; the list value (Bkc_Code) is the machine code, GetDefaultSwipemachine gives its bank.</summary>
        Public Function GetSwipemachines() As DataTable
            Return db.GetDataTable("select sw_code as bkc_code, swc_desc from swipemachine order by swc_desc")
        End Function

        Public Function GetDefaultSwipemachine(ByVal swCode As String) As String
            Return If(db.ExecuteScalar("select bkc_code from swipemachine where sw_code = @p0", swCode), "").ToString()
        End Function

        ''' <summary>Discount authorities the user may choose: those tied to the user and those open to all.</summary>
        Public Function GetDiscountAuthority(ByVal userCode As String) As DataTable
            Return db.GetDataTable("select da_code, dac_desc from discountauthority where us_code is null or us_code = @p0 order by dac_desc", userCode)
        End Function

        ''' <summary>The OPD and bill counter of an OP counter.</summary>
        Public Function GetOPD(ByVal ouCode As String) As DataTable
            Return db.GetDataTable("select ou_code, ouc_desc, opdc_code, bl_code from opcounter where ou_code = @p0", ouCode)
        End Function
    End Class
End Namespace
