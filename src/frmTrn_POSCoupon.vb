''' <summary>
''' Takes the coupon of the sale. A coupon that exists, is not used (no POSNo) and has not
''' expired becomes G_CouponNo with its group in G_CouponID; a blank entry removes the coupon.
''' </summary>
Public Class frmTrn_POSCoupon

    ''' <summary>
    ''' Preloads the coupon the sale already holds so it can be edited or cleared. It returns False
    ''' only after an exception has been reported.
    ''' </summary>
    Public Function setFormCoupon() As Boolean
        Try
            txtCouponNo.Text = G_CouponNo
            lblInfo.Text = ""
            txtCouponNo.Focus()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
            Return False
        End Try
    End Function

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim clsTrans As New clsTransaction
        Dim ds As DataSet
        Try
            ' A blank entry clears both globals and closes the form, which is how a coupon is
            ' taken off the sale.
            If Trim(txtCouponNo.Text) = "" Then
                G_CouponNo = ""
                G_CouponID = ""
                Me.Close()
                Me.Dispose()
                Exit Sub
            End If

            ds = clsTrans.GET_COUPONBYNO(Trim(txtCouponNo.Text), "")
            If ds.Tables(0).Rows.Count = 0 Then
                MsgBox("Coupon not found", MsgBoxStyle.Information, "Coupon")
                txtCouponNo.Focus()
                Exit Sub
            End If
            With ds.Tables(0).Rows(0)
                ' The used and expiry checks run only when the query returns those columns. A
                ' missing column or a null ExpireDate passes the check.
                If ds.Tables(0).Columns.Contains("POSNo") AndAlso Trim(pc_FixNull(.Item("POSNo"), "")) <> "" Then
                    MsgBox("Coupon has been used", MsgBoxStyle.Information, "Coupon")
                    txtCouponNo.Focus()
                    Exit Sub
                End If
                If ds.Tables(0).Columns.Contains("ExpireDate") AndAlso Not IsDBNull(.Item("ExpireDate")) Then
                    ' Only the date parts are compared, and against the server clock rather than
                    ' the register's. A coupon that expires today still passes, and it fails from
                    ' the next day on.
                    If CDate(.Item("ExpireDate")).Date < pc_GetServerDateTime().Date Then
                        MsgBox("Coupon has expired", MsgBoxStyle.Information, "Coupon")
                        txtCouponNo.Focus()
                        Exit Sub
                    End If
                End If
                ' The globals change only after every check has passed. Any failed check leaves
                ' the previous G_CouponNo and G_CouponID in place and keeps the form open.
                G_CouponNo = Trim(.Item("CouponNo"))
                G_CouponID = Trim(.Item("CouponGroupID"))
            End With
            Me.Close()
            Me.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

End Class
