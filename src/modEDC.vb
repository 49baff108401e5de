''' <summary>
''' Routes payment-terminal operations to one of three driver sets chosen by an ID string.
''' "EDC_BCA", "EDC_MANDIRI" and "EDC_PTM" select the bca_, Mandiri_ and ptm_ functions, matched by
''' plain string equality. Each of the four dispatchers passes its arguments straight through, so
''' edc_PaymentResponse hands back the card number, verification number and error text exactly as
''' the driver sets them. Any other ID returns False. So does any exception from a driver, which is
''' caught and discarded, so False alone cannot tell a refused call from an unknown ID or a crash.
''' </summary>
Module modEDC

    Public Function edc_Connect(ByVal EDCID As String) As Boolean
        Try
            If EDCID = "EDC_BCA" Then
                Return bca_Connect()
            ElseIf EDCID = "EDC_MANDIRI" Then
                Return Mandiri_Connect()
            ElseIf EDCID = "EDC_PTM" Then
                Return ptm_Connect()
            End If
        Catch ex As Exception

        End Try
        Return False
    End Function

    Public Function edc_Disconnect(ByVal EDCID As String) As Boolean
        Try
            If EDCID = "EDC_BCA" Then
                Return bca_Disconnect()
            ElseIf EDCID = "EDC_MANDIRI" Then
                Return Mandiri_Disconnect()
            ElseIf EDCID = "EDC_PTM" Then
                Return ptm_Disconnect()
            End If
        Catch ex As Exception

        End Try
        Return False
    End Function

    Public Function edc_Payment(ByVal EDCID As String, ByVal Amount As Double, ByVal InvNo As String) As Boolean
        Try
            If EDCID = "EDC_BCA" Then
                Return bca_Payment(Amount, InvNo)
            ElseIf EDCID = "EDC_MANDIRI" Then
                Return Mandiri_Payment(Amount, InvNo)
            ElseIf EDCID = "EDC_PTM" Then
                Return ptm_Payment(Amount, InvNo)
            End If
        Catch ex As Exception

        End Try
        Return False
    End Function

    Public Function edc_PaymentResponse(ByVal EDCID As String, ByRef CardNo As String, ByRef VerifyNo As String, ByRef Err As String) As Boolean
        Try
            If EDCID = "EDC_BCA" Then
                Return bca_PaymentResponse(CardNo, VerifyNo, Err)
            ElseIf EDCID = "EDC_MANDIRI" Then
                Return Mandiri_PaymentResponse(CardNo, VerifyNo, Err)
            ElseIf EDCID = "EDC_PTM" Then
                Return ptm_PaymentResponse(CardNo, VerifyNo, Err)
            End If
        Catch ex As Exception

        End Try
        Return False
    End Function
End Module
