' Wires main-menu items of the MDI main form to the price, branch category, coupon, closing
' period, canvassing and return-note forms. Every handler follows the same pattern. It asks
' pc_IsUserValid whether the signed-in user in G_strUserID has read access to the target form,
' identified by that form's Name. Only on a True result does it open the form. All but the
' closing-period handler make the form a maximized child of this window.
Imports System.Data.SqlClient
Imports System.ServiceModel
Imports EritGSMService
Imports OpenSMS
Imports System.Security.Cryptography

Partial Public Class MainForm
    Inherits Form

    ''' <summary>
    ''' The permission check is keyed by the form's Name property, so renaming a form changes which
    ''' access entry applies. When the check fails, nothing is shown.
    ''' </summary>
    Private Sub PriceToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PriceToolStripMenuItem4.Click
        With frmMas_Price
            ' Comparing to True is equivalent to testing the Boolean result directly.
            If pc_IsUserValid(G_strUserID, .Name, ProcessEnum.Enum_Read, True) = True Then
                .WindowState = FormWindowState.Maximized
                .BringToFront()
                ' Assigning MdiParent makes the form open inside this main window rather than as a
                ' separate top-level window.
                .MdiParent = Me
                .Show()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same read-permission gate and MDI display as the price handler, applied to the branch
    ''' category form.
    ''' </summary>
    Private Sub BranchCategoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BranchCategoryToolStripMenuItem.Click
        With frmMas_BranchCategory
            If pc_IsUserValid(G_strUserID, .Name, ProcessEnum.Enum_Read, True) = True Then
                .WindowState = FormWindowState.Maximized
                .BringToFront()
                .MdiParent = Me
                .Show()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Opens the coupon group form under the same read-permission gate.
    ''' </summary>
    Private Sub CouponGroupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CouponGroupToolStripMenuItem.Click
        With frmMas_CouponGroup
            If pc_IsUserValid(G_strUserID, .Name, ProcessEnum.Enum_Read, True) = True Then
                .WindowState = FormWindowState.Maximized
                .BringToFront()
                .MdiParent = Me
                .Show()
            End If
        End With
    End Sub


    ''' <summary>
    ''' Opens the price list form under the same read-permission gate.
    ''' </summary>
    Private Sub PriceListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PriceListToolStripMenuItem.Click
        With frmMas_PriceList
            If pc_IsUserValid(G_strUserID, .Name, ProcessEnum.Enum_Read, True) = True Then
                .WindowState = FormWindowState.Maximized
                .BringToFront()
                .MdiParent = Me
                .Show()
            End If
        End With
    End Sub


    ''' <summary>
    ''' Opens the coupon form under the same read-permission gate.
    ''' </summary>
    Private Sub CouponToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CouponToolStripMenuItem.Click
        With FrmMas_Coupon
            If pc_IsUserValid(G_strUserID, .Name, ProcessEnum.Enum_Read, True) = True Then
                .WindowState = FormWindowState.Maximized
                .BringToFront()
                .MdiParent = Me
                .Show()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Unlike the other handlers, this one sets neither MdiParent nor WindowState. The closing
    ''' period form therefore appears as its own window at whatever size it defines.
    ''' </summary>
    Private Sub ClosingPeriodToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClosingPeriodToolStripMenuItem.Click
        With FrmTrn_ClosingPeriodNew
            If pc_IsUserValid(G_strUserID, .Name, ProcessEnum.Enum_Read, True) = True Then
                .Show()
            End If
        End With
    End Sub



    ''' <summary>
    ''' This menu item opens FrmTrn_CanvasSend, not a form named for receiving. Permission is
    ''' therefore checked against that form's Name.
    ''' </summary>
    Private Sub CanvassingReceiveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CanvassingReceiveToolStripMenuItem.Click
        With FrmTrn_CanvasSend
            If pc_IsUserValid(G_strUserID, .Name, ProcessEnum.Enum_Read, True) = True Then
                .WindowState = FormWindowState.Maximized
                .BringToFront()
                .MdiParent = Me
                .Show()
            End If
        End With
    End Sub

    Private Sub CanvassingApprovalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CanvassingApprovalToolStripMenuItem.Click
        With FrmTrn_CanvasApproval
            ' The check and enum are module-qualified here, but the arguments and the gate match
            ' the other handlers.
            If modProcess.pc_IsUserValid(G_strUserID, .Name, modPublic.ProcessEnum.Enum_Read, True) = True Then
                .WindowState = FormWindowState.Maximized
                .BringToFront()
                .MdiParent = Me
                .Show()
            End If
        End With

    End Sub

    ''' <summary>
    ''' Opens the canvass load form with the same module-qualified read check.
    ''' </summary>
    Private Sub CanvassingLoadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CanvassingLoadToolStripMenuItem.Click
        With FrmTrn_CanvasLoad
            If modProcess.pc_IsUserValid(G_strUserID, .Name, modPublic.ProcessEnum.Enum_Read, True) = True Then
                .WindowState = FormWindowState.Maximized
                .BringToFront()
                .MdiParent = Me
                .Show()
            End If
        End With
    End Sub

    ''' <summary>
    ''' Opens the return note form under the same read-permission gate as a maximized MDI child.
    ''' </summary>
    Private Sub NotaRetur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NotaRetur.Click
        With frmNotaRetur
            If pc_IsUserValid(G_strUserID, .Name, ProcessEnum.Enum_Read, True) = True Then
                .WindowState = FormWindowState.Maximized
                .BringToFront()
                .MdiParent = Me
                .Show()
            End If
        End With
    End Sub
End Class
