' Loads the point-of-sale form, restores a cashier's open sale or prepares a blank one, and
' numbers new sales. On load, InsertBlank reads the POS date and shift and calls GetPOSNo, which
' refills the grid and member fields from an open history record if one exists. Only when none is
' found does InsertBlank reset the member, coupon and grid state to defaults. InsertStatus then
' refreshes the header labels and drawer state, and on a counter kept across calls it checks for
' an unclosed shift and may open the stock-opname and shift-closing dialogs. m_strPOSNoH is the
' shared state: empty means no sale is in progress, and InsertNewPOSNo fills it with a newly built
' number.
Imports ADODB
Imports System.Data.SqlClient
Partial Public Class frmTrn_POS
    Inherits System.Windows.Forms.Form

    Public Sub GetPOSNo()
        Dim clsTrans As New clsTransaction
        Dim dsTrans As DataSet
        Dim dsItem As DataSet
        Dim dtTrans As DataTable
        Dim dtItem As DataTable
        Dim clsMast As New clsMaster

        Try
            ' Asks for this branch and cashier's history rows with status "O"; only the first
            ' returned row is used, so any further open rows are ignored.
            dsTrans = clsTrans.GET_POSHISTORY_OPEN(G_strBranchID, "", G_strCashierNo, "", "O")
            dtTrans = dsTrans.Tables(0)

            If dtTrans.Rows.Count > 0 Then
                m_strPOSNoH = Trim(dtTrans.Rows(0).Item("POSNo"))
                m_dtPOSDateTimeH = dtTrans.Rows(0).Item("POSDateTime")
                MsgBox("Previous open transaction has found, transaction will be restored", MsgBoxStyle.Information, "QuadeTo")
                ' intRow counts grid rows actually added, kept apart from i because lines with
                ' zero or negative quantity are skipped; source quantities 2, 0, 1 fill grid rows
                ' 0 and 1 only.
                Dim intRow As Integer = 0

                dsItem = clsTrans.GET_POSHISTORY_TO_POS(m_strPOSNoH, "")
                dtItem = dsItem.Tables(0)

                For i As Integer = 0 To dtItem.Rows.Count - 1
                    If CDbl(dtItem.Rows(i).Item("Qty")) > 0 Then
                        ' Cells are addressed by intRow, so they land on the newly added row only
                        ' while the grid started empty; column 0 is never set here.
                        dg1.Rows.Add()
                        dg1.Item(1, intRow).Value = Trim(dtItem.Rows(i).Item("ItemID"))
                        dg1.Item(2, intRow).Value = Trim(dtItem.Rows(i).Item("ItemName"))
                        ' Amounts are shown with thousands separators and no decimals, so 12500
                        ' becomes "12,500"; the tax rate keeps up to two decimals, so 10.5 shows
                        ' "10.5" and 10 shows "10".
                        dg1.Item(3, intRow).Value = Format(CDbl(dtItem.Rows(i).Item("Qty")), "#,##0")
                        dg1.Item(4, intRow).Value = Trim(dtItem.Rows(i).Item("UOM"))
                        dg1.Item(5, intRow).Value = Format(CDbl(dtItem.Rows(i).Item("Price")), "#,##0")
                        dg1.Item(6, intRow).Value = Format(CDbl(dtItem.Rows(i).Item("Subtotal")), "#,##0")
                        dg1.Item(7, intRow).Value = Format(CDbl(dtItem.Rows(i).Item("TaxRate")), "0.##")
                        dg1.Item(8, intRow).Value = Format(CDbl(dtItem.Rows(i).Item("TaxAmount")), "#,##0")
                        dg1.Item(9, intRow).Value = Format(CDbl(dtItem.Rows(i).Item("COGS")), "#,##0")
                        dg1.Item(10, intRow).Value = Trim(dtItem.Rows(i).Item("TopUpNo"))
                        intRow = intRow + 1
                    End If
                Next

                dtItem = Nothing

                ' Member fields come from the open header row, not from the item rows.
                m_strGroupMemberID = Trim(dtTrans.Rows(0).Item("GroupMemberID"))
                m_strGroupMemberName = Trim(dtTrans.Rows(0).Item("GroupMemberName"))
                m_strMemberID = Trim(dtTrans.Rows(0).Item("MemberID"))
                m_strMemberName = Trim(dtTrans.Rows(0).Item("MemberName"))
                ' Passes the index of the last added row, which is -1 when no item had a positive
                ' quantity.
                Call InsertLastItemInfo(intRow - 1)
                Call InsertTotal()
                Call InsertRemark()
                ' Calls the grid's cell-changed handler directly with Nothing as the event
                ' arguments, so its refresh runs for the restored rows.
                Call dg1_CurrentCellChanged(dg1, Nothing)
            Else
                ' An empty number tells InsertBlank that no open sale exists and the form must be
                ' reset.
                m_strPOSNoH = ""
            End If

            dtTrans = Nothing
            clsTrans = Nothing
            dsTrans = Nothing
            clsMast = Nothing
            dsItem = Nothing

        Catch ex As Exception
            clsTrans = Nothing
            dsTrans = Nothing
            clsMast = Nothing
            dsItem = Nothing
            ' If the lookup fails part way, the grid and member fields keep whatever was filled
            ' before the error.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Public Sub InsertNewPOSNo()
        Dim clsTrans As New clsTransaction
        Dim dsTrans As DataSet

        Try
            ' The prefix is the branch ID, "-PH-" and the server month as yyMM, so branch B01
            ' gives "B01-PH-" followed by four digits.
            Dim vStrPOSH As String = G_strBranchID & "-PH-" & Format(pc_GetServerDateTime(), "yyMM")
            ' The suffix comes from pc_GetTableAutoNo over S_POSHistory.POSNo, given length 5 and
            ' the prefix just built.
            m_strPOSNoH = vStrPOSH & pc_GetTableAutoNo("S_POSHistory", "POSNo", 5, vStrPOSH)
            ' Server time is read again here, so at a month boundary the stored datetime can fall
            ' in a later month than the one in the number.
            m_dtPOSDateTimeH = pc_GetServerDateTime()

            clsTrans = Nothing
            dsTrans = Nothing

        Catch ex As Exception
            clsTrans = Nothing
            dsTrans = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub frmTrn_POS_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Returns focus to the item-ID box each time the form becomes active.
        txtIDItem.Focus()
    End Sub

    Private Sub frmTrn_POS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim clsMast As New clsMaster
        Dim dsGroup As DataSet

        Try
            ' Order matters: InsertBlank sets the POS number and member fields that InsertStatus
            ' then writes into the labels.
            Call InsertBlank()
            Call InsertStatus()
            ' InsertList must run before the queue check below, because whether btn13 stays
            ' enabled depends on lstQueue's item count.
            Call InsertList()

            ' Both buttons start enabled and are disabled only by the branch group flags.
            btn13.Enabled = True
            btn17.Enabled = True

            dsGroup = clsMast.GET_BRANCHGROUP_BYBRANCH(G_strBranchID)
            If dsGroup.Tables(0).Rows.Count > 0 Then
                ' btn13 is disabled only when the branch's queue flag is 0 and no queued sales are
                ' listed; with queued entries it stays enabled.
                If dsGroup.Tables(0).Rows(0).Item("StsQueue") = 0 Then
                    If lstQueue.Items.Count = 0 Then
                        btn13.Enabled = False
                    End If
                End If

                ' btn17 follows the StsIsmart flag of the first group row returned for the branch.
                If dsGroup.Tables(0).Rows(0).Item("StsIsmart") = 0 Then
                    btn17.Enabled = False
                End If

            End If

            ' An empty setting leaves btn3 as designed; 1 disables it and any other number enables
            ' it; non-numeric text makes CDbl throw, which skips the labels, logo and handler
            ' setup below.
            If clsMast.GET_CONFIG_STR("BLIND_SYSTEM") <> "" Then
                If CDbl(clsMast.GET_CONFIG_STR("BLIND_SYSTEM")) = 1 Then
                    btn3.Enabled = False
                Else
                    btn3.Enabled = True
                End If
            End If

            Label7.Text = "Bright P.O.S - " & G_strBranchID
            lblBranch.Text = G_strBranchNm

            If G_strPathLogoPOS <> "" Then
                ' A missing or unreadable logo file throws, which also skips the button handler
                ' hookup below.
                PictureBox1.Image = Image.FromFile(G_strPathLogoPOS)
            End If

            Dim tsticon As Control
            ' Attaches the shared MouseUp handler to each button placed directly on pnlCmd;
            ' buttons nested in other containers are not reached.
            For Each tsticon In Me.pnlCmd.Controls
                If TypeOf (tsticon) Is Button Then
                    AddHandler CType(tsticon, Button).MouseUp, AddressOf Button_MouseUp
                End If
            Next

            txtIDItem.Focus()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Public Sub InsertBlank()
        Dim clsMast As New clsMaster
        Dim clsTrans As New clsTransaction
        Dim dsTrans As DataSet
        Dim dtTrans As DataTable
        Dim dvTrans As DataView
        Dim dsGroup As DataSet
        Dim dtGroup As DataTable
        Dim dsMember As DataSet
        Dim dtMember As DataTable

        Try
            ' Date and shift are read before GetPOSNo so that later steps use the current values.
            Call pc_GetPOSDateShift(m_dtPOSDate, m_strShiftID)
            Call GetPOSNo()

            ' A restored sale keeps its grid, members and remark; the resets below run only when
            ' nothing was restored.
            If m_strPOSNoH = "" Then
                m_strGroupMemberID = ""
                m_strGroupMemberName = ""
                m_strMemberID = ""
                m_strMemberName = ""

                G_CouponID = ""
                G_CouponNo = ""

                ' Defaults to the first group returned by the lookup with flag 1, then to that
                ' group's first member; if either lookup is empty, its IDs stay empty.
                dsGroup = clsMast.GET_MEMBERGROUP("", "", "", "", 1, "")
                dtGroup = dsGroup.Tables(0)
                If dtGroup.Rows.Count > 0 Then
                    m_strGroupMemberID = dtGroup.Rows(0).Item("GroupMemberID")
                    m_strGroupMemberName = dtGroup.Rows(0).Item("GroupMemberName")
                End If
                dtGroup = Nothing

                ' When no group was found, this member query runs with an empty group ID.
                dsMember = clsMast.GET_MEMBER("", "", m_strGroupMemberID, 1, "", "", "", "")
                dtMember = dsMember.Tables(0)
                If dtMember.Rows.Count > 0 Then
                    m_strMemberID = dtMember.Rows(0).Item("MemberID")
                    m_strMemberName = dtMember.Rows(0).Item("MemberName")
                End If
                dtMember = Nothing

                txtRemark.Text = ""
                lblSubTotal.Text = Format(0, "#,##0")
                txtIDItem.Text = ""
                lblQty.Text = Format(1, "#,##0")

                dg1.Rows.Clear()

                lblLastItemDesc.Text = ""
                lblLastItemQtyPrice.Text = ""
            End If

            'Last Transaction
            dsTrans = clsTrans.GET_POS1(m_dtPOSDate, "", "", G_strBranchID, "", G_strCashierNo, "", "")
            dtTrans = dsTrans.Tables(0)
            If dtTrans.Rows.Count > 0 Then
                ' The last-transaction summary uses the highest POSNo by descending text sort
                ' among this cashier's sales for the POS date, and it is shown whether or not a
                ' sale was restored.
                dvTrans = New DataView(dsTrans.Tables(0))
                dvTrans.Sort = "POSNo Desc"
                lblLastTrans.Text = "Total Charge : " & Format(dvTrans(0).Item("TotalStruct"), "#,##0") & " ; " & _
                                    "Payment : " & Format(dvTrans(0).Item("Payment"), "#,##0") & " ; " & _
                                    "Change : " & Format(dvTrans(0).Item("Change"), "#,##0")
            Else
                lblLastTrans.Text = "No Last Transaction Found"
            End If
            dtTrans = Nothing

            clsMast = Nothing
            dsTrans = Nothing

        Catch ex As Exception
            clsMast = Nothing
            dsTrans = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub InsertList()
        Dim clsTrans As New clsTransaction
        Dim dsTrans As DataSet
        Dim vStrPOSStatus As String = ""

        Try
            dsTrans = clsTrans.GET_POSHISTORY_QUEUE("", G_strBranchID, G_strCashierNo, "", "Q")
            ' Binds this cashier's queued sales (status "Q") to lstQueue, showing the DISPLAY
            ' column and keeping POSNo as each entry's value.
            lstQueue.DataSource = dsTrans.Tables(0)
            lstQueue.DisplayMember = "DISPLAY"
            lstQueue.ValueMember = "POSNo"

            clsTrans = Nothing
            dsTrans = Nothing

        Catch ex As Exception
            clsTrans = Nothing
            dsTrans = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub InsertRemark()
        Dim clsTrans As New clsTransaction
        Dim dsTrans As DataSet
        Dim vStrPOSStatus As String = ""

        Try
            dsTrans = clsTrans.GET_POSHISTORY_REMARK(m_strPOSNoH, G_strBranchID, G_strCashierNo)
            If dsTrans.Tables(0).Rows.Count > 0 Then
                ' pc_FixNull is given "" as the fallback for a null Remark; when no row is
                ' returned, txtRemark keeps its current text.
                txtRemark.Text = Trim(pc_FixNull(dsTrans.Tables(0).Rows(0).Item("Remark"), ""))
            End If

            clsTrans = Nothing
            dsTrans = Nothing

        Catch ex As Exception
            clsTrans = Nothing
            dsTrans = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

    Private Sub InsertStatus()
        Dim clsTrans As New clsTransaction
        Dim clsSys As New clsSystem
        Dim clsMast As New clsMaster
        Dim dsTrans As DataSet
        Dim dsShift As DataSet
        Dim dsRec As DataSet
        Dim dtShift As DataTable

        Try
            'SET SHIFT
            Call pc_GetPOSDateShift(m_dtPOSDate, m_strShiftID)
            ' Server time is fetched twice, so the weekday and the full timestamp come from
            ' separate calls.
            lblDateTime.Text = Format(pc_GetServerDateTime(), "dddd") & vbCr & Format(pc_GetServerDateTime(), "dd MMM yyyy HH:mm:ss")

            lblMemberGrp.Text = "Group : " & m_strGroupMemberID & "-" & m_strGroupMemberName
            lblPOSNo.Text = "No : " & m_strPOSNoH
            lblCashier.Text = "Cashier No : " & Trim(G_strCashierNo)
            lblShift.Text = "POS Date : " & Format(m_dtPOSDate, "dd MMM yyyy") & "  /  Shift : " & m_strShiftID
            lblUser.Text = "User : " & Trim(G_strUserNm)
            lblMember.Text = "Member : " & m_strMemberID & " - " & m_strMemberName

            ' State 1 means closed and 0 means opened; any other value blanks the label.
            Dim intStateDrawer As Integer = dr_GetDrawerState(G_DrawerID)
            If intStateDrawer = 1 Then
                lblDrawerState.Text = "Drawer Closed"
            ElseIf intStateDrawer = 0 Then
                lblDrawerState.Text = "Drawer Opened"
            Else
                lblDrawerState.Text = ""
            End If

            'Closing Shift
            If m_intCount = 0 Then
                If Trim(m_strPOSNoH) = "" And Trim(txtID.Text) = "" Then

                    dsTrans = clsTrans.GET_TRANS_SHIFTNONCLOSE(G_strBranchID, pc_GetServerDateTime())
                    If dsTrans.Tables(0).Rows.Count > 0 Then
                        ' The timer is stopped while the modal dialogs are open and restarted
                        ' after shift closing.
                        Timer1.Stop()

                        If clsMast.GET_CONFIG_STR("CLOSED_DAY_SYSTEM") <> "" Then
                            If CDbl(clsMast.GET_CONFIG_STR("CLOSED_DAY_SYSTEM")) = 1 Then
                                dsShift = clsSys.GET_SHIFT("", "")
                                dtShift = dsShift.Tables(0)
                                ' Needs at least three shifts, and treats the unclosed shift as
                                ' day-closing only when its ID matches the third shift row.
                                If dtShift.Rows.Count > 2 Then
                                    If dsTrans.Tables(0).Rows(0).Item("ShiftID") = Trim(dtShift.Rows(2).Item("ShiftID")) Then
                                        Dim dtmReconLast As Date = CDate(dsTrans.Tables(0).Rows(0).Item("ShiftDate"))
                                        dsRec = clsTrans.GET_RECONCILE1(dtmReconLast, dtmReconLast, "", "", "")
                                        If dsRec.Tables(0).Rows.Count > 0 Then
                                            ' An unposted reconcile for that shift date is opened
                                            ' in mode 2 for posting; with none, mode 1 starts a
                                            ' new one. Each dialog opens only if SetFormDetail
                                            ' returns True.
                                            If dsRec.Tables(0).Rows(0).Item("StsPosted") <> 1 Then
                                                If frmTrn_ReconcileDetail.SetFormDetail(2, dsRec.Tables(0).Rows(0).Item("ReconcileNo"), Me.Name, False, False, False, 0) Then
                                                    MsgBox("Please Posting Your Stock Opname!!", MsgBoxStyle.Information, "QuadeTo")
                                                    frmTrn_ReconcileDetail.ShowDialog()
                                                End If
                                            End If
                                        Else
                                            If frmTrn_ReconcileDetail.SetFormDetail(1, "", Me.Name, False, True, True, 0) Then
                                                MsgBox("You must be Stock Opname Partial Before Closing Day!!", MsgBoxStyle.Information, "QuadeTo")
                                                frmTrn_ReconcileDetail.ShowDialog()
                                            End If
                                        End If
                                    End If
                                End If

                                dtShift = Nothing
                                dsShift = Nothing
                                dsRec = Nothing
                            End If
                        End If

                        ' Shift closing is shown whenever an unclosed shift is found, whatever the
                        ' day-closing setting and reconcile outcome.
                        frmTrn_POSShiftClosing.ShowDialog()
                        Timer1.Start()
                    End If
                    dsTrans = Nothing
                End If

            End If

            m_intCount = m_intCount + 1
            If m_intCount > 60 Then
                m_intCount = 0
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR")
        End Try
    End Sub

End Class
