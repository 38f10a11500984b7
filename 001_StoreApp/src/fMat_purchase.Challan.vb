' Drives the material-purchase challan form: loading records the user's activity, fills the
' challan, job and quality-checker lists, and proposes the next inward number. Choosing a challan
' reloads its header, its posted rows and its item rows, totals their weights and flags a mismatch
' with the stored total. Saving inserts a new header row, turning blank text fields into "NA". The
' handlers share class-level fields such as cn, adp, ds, rs, cmd, tw and itype. Handlers that run
' commands open and close cn themselves, while OleDbDataAdapter.Fill opens a closed connection and
' closes it again.
Option Explicit On
Imports CrystalDecisions.CrystalReports.Engine

Imports System.Data
Imports System.Data.OleDb

Imports System.IO
Partial Public Class fMat_purchase
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs on any change of sp, checked or unchecked, without testing sp.Checked. Self purchase
    ''' needs no job, so the job box is locked and set to "NA".
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sp.CheckedChanged
        GroupBox3.Visible = False
        GroupBox2.Visible = True
        jid_1.Enabled = False
        jid_1.Text = "NA"

    End Sub

    ''' <summary>
    ''' Free issue needs a job id, so the job box is unlocked and emptied for the user to pick one.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fi.CheckedChanged
        GroupBox2.Visible = False
        GroupBox3.Visible = True
        jid_1.Enabled = True
        jid_1.Text = ""

    End Sub

    Private Sub Material_Purchase_List_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Try

            ' Records the current activity and a "dd-MM-yyyy, HH:mm:ss" time for the user. The
            ' Catch is empty, so a failure here does not stop the form from loading.
            cn.Open()
            st = "update ruser set activityList='" & "Material Purchase" & "'" & ", lastAccessTime='" & Format(Now.Day, "00") & "-" & Format(Now.Month, "00") & "-" & Format(Now.Year, "0000") & ", " & Now.Hour.ToString("00") & ":" & Now.Minute.ToString("00") & ":" & Now.Second.ToString("00") & "'   where userid=?"
            cmd = New OleDbCommand(st, cn)
            cmd.Parameters.AddWithValue("?", uuid)
            cmd.ExecuteNonQuery()

        Catch ex As Exception

        Finally
            cn.Close()

        End Try

        GroupBox2.Visible = True
        GroupBox3.Visible = False

        ' Unlike the logging step above, any error in this block reports the problem and closes
        ' the form.
        Try
            Dim st As String
            ss1.Items(0).Text = " Connection Success"


            Dim ds As New DataSet
            st = "select challan_no from mat_challan"

            adp = New OleDbDataAdapter(st, cn)
            ' Fill returns the number of rows added, which bounds the loop below.
            rs = adp.Fill(ds, "challan")

            For i = 0 To rs - 1
                cno.Items.Add(ds.Tables("challan").Rows(i).Item(0))

            Next i

            Dim ds1 As New DataSet
            st = "select job_id from master_job"
            adp = New OleDbDataAdapter(st, cn)
            rs = adp.Fill(ds1, "master_job")

            For i = 0 To rs - 1
                jid_1.Items.Add(ds1.Tables("master_job").Rows(i).Item(0))

            Next i

            st = "select max(Inward_No) from mat_challan"
            adp = New OleDbDataAdapter(st, cn)
            ds = New DataSet
            rs = adp.Fill(ds, "cha")
            ' On an empty table MAX returns NULL, whose ToString is "", so numbering starts at 1.
            ' Otherwise the "- 0" forces a numeric value before adding one, so a max of 41 gives
            ' 42.
            If ds.Tables("cha").Rows(0).Item(0).ToString = "" Then
                inw_no.Text = 1
            Else
                Dim max_no As Integer

                max_no = ds.Tables("cha").Rows(0).Item(0) - 0 + 1
                inw_no.Text = max_no

            End If

            ' QCID

            ds = New DataSet
            st = "select * from qchecker"
            adp = New OleDbDataAdapter(st, cn)
            rs = adp.Fill(ds, "challan")
            ' The list always starts with a "0" entry, followed by the first column of each
            ' qchecker row.
            qid.Items.Clear()
            qid.Items.Add("0")

            For i = 0 To rs - 1
                qid.Items.Add(ds.Tables("challan").Rows(i).Item(0).ToString())

            Next i


        Catch ex As Exception
            ss1.Items(0).Text = " Connection or Database Reading Error."
            MsgBox(" Connection error" & ex.ToString)
            Me.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Creates a new file at fn, replacing any existing one, and writes a section header as
    ''' group-code/value line pairs. end_part must be called afterwards to close the section and
    ''' release sw.
    ''' </summary>
    Public Sub start_part()
        sw = New StreamWriter(fn)
        sw.WriteLine(0)
        sw.WriteLine("SECTION")
        sw.WriteLine(2)
        sw.WriteLine("ENTITIES")

    End Sub

    ''' <summary>
    ''' Closes the section and file opened by start_part; calling it first would use an unset or
    ''' closed sw.
    ''' </summary>
    Public Sub end_part()
        sw.WriteLine(0)
        sw.WriteLine("ENDSEC")
        sw.WriteLine(0)
        sw.WriteLine("EOF")
        sw.Close()
    End Sub
    Public Sub control_show(ByVal i As Integer)

    End Sub

    ''' <summary>
    ''' Clears any status message once the mouse moves over the form.
    ''' </summary>
    Private Sub fMat_purchase_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        ss1.Items(0).Text = " "

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles challan_save.Click
        Try
            ' Only the challan number and inward number are required; other blank fields get
            ' defaults below.
            If cno.Text = "" Or inw_no.Text = "" Then
                ss1.Items(0).Text = " Fields are Empty."
                Exit Sub

            End If
            ' Blank or space-only fields are written back as "NA", so the database and the screen
            ' both hold "NA". The spaces left by clear_challan also become "NA" here.
            If ei.Text.Trim = "" Then
                ei.Text = "NA"

            End If
            If rf.Text.Trim = "" Then
                rf.Text = "NA"

            End If
            If ra.Text.Trim = "" Then
                ra.Text = "NA"

            End If
            If inn.Text.Trim = "" Then
                inn.Text = "NA"

            End If

            If sn.Text.Trim = "" Then
                sn.Text = "NA"

            End If
            If sa.Text.Trim = "" Then
                sa.Text = "NA"
            End If
            ' If neither option is checked, itype keeps whatever value it already held.
            If sp.Checked Then
                itype = "Self Purchase"
            End If
            If fi.Checked Then
                itype = "Free issue"
            End If
            Dim str As String
            Dim rs As Integer
            cn.Open()

            ' OleDb binds "?" placeholders by position, so the parameters must follow the table's
            ' column order. The literal 0.0 fills the column that cn_SelectedIndexChanged later
            ' reads as the challan's total weight (Item 11). rd.Text is bound twice, at positions
            ' 2 and 11.
            str = "insert into mat_challan values(?,?,?,?,?,?,?,?,?,?,?,0.0,?,?,?,?,?)"
            cmd = New OleDbCommand(str, cn)
            cmd.Parameters.AddWithValue("?", cno.Text)
            cmd.Parameters.AddWithValue("?", rd.Text)
            cmd.Parameters.AddWithValue("?", ei.Text)
            cmd.Parameters.AddWithValue("?", itype)
            cmd.Parameters.AddWithValue("?", rf.Text)
            cmd.Parameters.AddWithValue("?", ra.Text)
            cmd.Parameters.AddWithValue("?", inn.Text)
            cmd.Parameters.AddWithValue("?", sn.Text)
            cmd.Parameters.AddWithValue("?", sa.Text)
            cmd.Parameters.AddWithValue("?", inw_no.Text)
            cmd.Parameters.AddWithValue("?", rd.Text)
            cmd.Parameters.AddWithValue("?", po_no.Text)
            cmd.Parameters.AddWithValue("?", po_ty.Text)
            cmd.Parameters.AddWithValue("?", po_dat.Text)
            cmd.Parameters.AddWithValue("?", billAmt.Text)
            cmd.Parameters.AddWithValue("?", billDate.Text)
            rs = cmd.ExecuteNonQuery()
            ' The new number is added to the list only when ExecuteNonQuery does not throw, so a
            ' failed insert never reaches this line.
            cno.Items.Add(cno.Text)

            If Not (rs = 0) Then

                ss1.Items(0).Text = (" Challan-" + cno.Text + " saved")
            Else
                ss1.Items(0).Text = (" Challan-" + cno.Text + " not saved")

            End If

            ' After saving the header, item entry is enabled and posting stays locked.
            pur_gb1.Enabled = True
            post_bt.Enabled = False
            post_gb.Enabled = False

            MsgBox("Save Master Data Successfully.")

        Catch ex As Exception
            ' Every exception is reported with the same duplicate/entry wording, followed by the
            ' exception text.
            MsgBox(" Duplicate Data or Not Properly Entered / Challan already exist. " & ex.ToString)
        Finally
            cn.Close()
        End Try

    End Sub

    Private Sub clos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clos.Click

        ' While stock_flag is 0 the user must confirm leaving. Choosing Cancel keeps the form
        ' open.
        If stock_flag = 0 Then

            If MessageBox.Show("Stock is not Updated." & Environment.NewLine & "If exit, Posting and Stock will not be Saved." & Environment.NewLine & "Want to Exit?", _
                               "Confirm", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.Cancel Then
                Exit Sub
            End If

        End If


        Me.Close()


    End Sub

    Private Sub cn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cno.SelectedIndexChanged
        ' ds is the class-level dataset, so its old rows are cleared first. Otherwise Fill would
        ' add this challan's row to the previous one's rows in "challan".
        ds.Clear()
        Dim st As String
        Dim rs As Integer

        st = "select * from mat_challan where challan_no=?"

        Try

            adp = New OleDbDataAdapter(st, cn)
            adp.SelectCommand.Parameters.AddWithValue("?", cno.Text)
            rs = adp.Fill(ds, "challan")

            If Not (rs = 0) Then
                ' Columns are read by position, in the same order the insert writes them.
                rd.Text = ds.Tables("challan").Rows(0).Item(1)
                ei.Text = ds.Tables("challan").Rows(0).Item(2)
                itype = ds.Tables("challan").Rows(0).Item(3)


                ' The match ignores case and spaces. Any other value unchecks both options and
                ' leaves group visibility as it was.
                If itype.ToLower.Trim = "self purchase" Then
                    sp.Checked = True
                    GroupBox2.Visible = True
                    GroupBox3.Visible = False

                ElseIf itype.ToLower.Trim = "free issue" Then
                    fi.Checked = True
                    GroupBox2.Visible = False
                    GroupBox3.Visible = True

                Else
                    sp.Checked = False
                    fi.Checked = False


                End If
                rf.Text = ds.Tables("challan").Rows(0).Item(4)
                ra.Text = ds.Tables("challan").Rows(0).Item(5)
                inn.Text = ds.Tables("challan").Rows(0).Item(6)
                sn.Text = ds.Tables("challan").Rows(0).Item(7)
                sa.Text = ds.Tables("challan").Rows(0).Item(8)
                inw_no.Text = ds.Tables("challan").Rows(0).Item(9).ToString
                twei.Text = ds.Tables("challan").Rows(0).Item(11).ToString
                po_no.Text = ds.Tables("challan").Rows(0).Item(12).ToString
                po_ty.Text = ds.Tables("challan").Rows(0).Item(13).ToString
                ' An empty PO date leaves po_dat showing its previous value rather than blanking
                ' it.
                If ds.Tables("challan").Rows(0).Item(14).ToString = "" Then
                Else
                    po_dat.Text = ds.Tables("challan").Rows(0).Item(14).ToString
                End If
                billAmt.Text = ds.Tables("challan").Rows(0).Item(15).ToString
                If ds.Tables("challan").Rows(0).Item(16).ToString = "" Then
                Else
                    billDate.Text = ds.Tables("challan").Rows(0).Item(16).ToString
                End If

                l1.Text = "Material Posted:"
                Dim ds2 As New DataSet
                Dim rs1 As Integer
                st = "select * from mat_posting where challan_no=?"
                adp = New OleDb.OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", cno.Text)
                ds2 = New DataSet
                rs1 = adp.Fill(ds2, "com")
                ' Posted rows lock the challan. The delete button is hidden, the posting grid
                ' shows the rows, column 4 is summed as weight through implicit string-to-number
                ' conversion, and co shows the row count.
                If Not (rs1 = 0) Then
                    MsgBox("The challan's  Materials are already posted. Posted Material can not be edited.")
                    delete_item.Visible = False
                    post_dg.DataSource = ds2
                    post_dg.DataMember = "com"
                    tw = 0
                    For i = 0 To rs1 - 1
                        tw = tw + ds2.Tables("com").Rows(i).Item(4).ToString
                    Next i
                    twei_1.Text = Format(tw, "0.000")
                    co.Text = rs1
                Else
                    delete_item.Visible = True
                    ' With no postings, the grid is bound to an empty dataset and deleting stays
                    ' possible.
                    post_dg.DataSource = ds2
                End If

                st = "select * from mat_challan_item where challan_no=?"

                adp = New OleDbDataAdapter(st, cn)
                adp.SelectCommand.Parameters.AddWithValue("?", cno.Text)
                Dim ds1 As New DataSet

                rs = adp.Fill(ds1, "mat_purchase")
                dg1.DataSource = ds1
                dg1.DataMember = "mat_purchase"
                tw = 0.0
                Dim tch As Double = 0.0
                Dim tch_twei As Double
                ' jid_1 ends up showing the last item row's job id. tw sums item weights (column
                ' 7) and tch sums column 6.
                For i = 0 To rs - 1

                    jid_1.Text = ds1.Tables("mat_purchase").Rows(i).Item(1).ToString
                    tw = tw + ds1.Tables("mat_purchase").Rows(i).Item(7).ToString
                    tch = tch + ds1.Tables("mat_purchase").Rows(i).Item(6).ToString
                Next i
                ' The stored challan total is kept before twei is overwritten with the
                ' recalculated sum.
                tch_twei = twei.Text
                twei.Text = Format(tw, "0.000")
                tchWt.Text = Format(tch, "0.000")
                ' The number is compared with the formatted text, so a stored 12.5 matches a sum
                ' shown as "12.500". Any difference raises a warning for the user to check the
                ' challan.
                If Not tch_twei = twei.Text Then
                    MsgBox(" Total Weight in challan=" & tch_twei & ", in Mat-purchase=" & twei.Text & ". Check the challan.")
                    Exit Sub

                End If

            Else
                MsgBox(" Chalan Not Found")
            End If
        Catch ex As Exception
            MsgBox("  Database Read Error " & ex.ToString)

        End Try

    End Sub


    ''' <summary>
    ''' Resets the form for a new challan. Several fields are set to a single space rather than
    ''' empty; the save handler turns these into "NA".
    ''' </summary>
    Public Sub clear_challan()

        cno.Text = ""
        sp.Checked = False
        fi.Checked = False
        ei.Text = " "
        itype = " "
        rf.Text = " "
        ra.Text = " "
        inn.Text = " "
        sn.Text = " "
        sa.Text = " "
        Dim mds As New DataSet
        dg1.DataSource = mds
        post_dg.DataSource = mds
        jid_1.Text = "0"
        len_1.Text = ""
        qnt_1.Text = ""
        wid_1.Text = "0"
        chw_1.Text = ""
        wei_1.Text = ""
        twei.Text = 0
        bsave_1.Enabled = True
        inw_no.Enabled = False
        sec.Text = ""
        spe.Text = ""
        wei.Text = ""
        lid_1.Text = ""
        dir_1.Text = ""
        sec_1.Text = ""
        spe_1.Text = ""
        twei_1.Text = 0
        twei.Text = 0
        tchWt.Text = 0
        co.Text = 0

        Try

            ' Proposes the next inward number the same way as on load: 1 for an empty table,
            ' otherwise the maximum plus one.
            qu = "select max(inward_no) from mat_challan"
            adp = New OleDbDataAdapter(qu, cn)
            Dim ds As New DataSet
            rs = adp.Fill(ds, "cha")
            If ds.Tables("cha").Rows(0).Item(0).ToString = "" Then
                inw_no.Text = 1
            Else
                Dim max_no As Integer
                max_no = ds.Tables("cha").Rows(0).Item(0) - 0 + 1
                inw_no.Text = max_no

            End If

        Catch ex As Exception
            MsgBox("  Database Read Error " & ex.ToString)


        End Try


    End Sub


    Private Sub new_challan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles challan_new.Click

        clear_challan()

    End Sub


    ''' <summary>
    ''' Clears only the item-entry fields and locks posting; the challan header and grids are
    ''' untouched.
    ''' </summary>
    Private Sub cancel_mat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancel_mat.Click
        jid_1.Text = ""
        sec_1.Text = ""
        spe_1.Text = ""
        qnt_1.Text = ""
        len_1.Text = ""
        wid_1.Text = ""
        chw_1.Text = ""
        wei_1.Text = ""
        post_bt.Enabled = False


    End Sub

End Class
