''' <summary>
''' Decodes a pasted link into a two-column grid that pairs field names with values. The decode
''' handler keeps the text after the last "Input=", decodes it from Base64, reads the bytes as ASCII
''' and splits the result on "^". It then calls LoadFields to size and fill the shared FieldData
''' array of names, and writes part i next to name i. FieldData is public and is rebuilt on every
''' decode, so it always matches the latest link. The OK and Cancel handlers set DialogResult before
''' closing, so a caller of ShowDialog can read which one was chosen.
''' </summary>
Public Class DialogCheckLink

    Public FieldData As String()

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Setting DialogResult before Close is what ShowDialog returns to the caller.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' A Cancel result tells the caller to ignore whatever was decoded.
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDecode.Click
        Dim linktext As String = Me.txtLink.Text
        ' Only a truly empty box stops here. Any other text goes on to the Base64 check.
        If linktext = "" Then
            MsgBox("Nothing to decrypt")
            Exit Sub
        End If
        ' Taking the last piece keeps whatever follows the final "Input=". If the marker is
        ' absent, the whole text is used. For example, "abc?Input=QV5C" leaves "QV5C".
        Dim splitText As String() = Split(linktext, "Input=")
        linktext = splitText(splitText.Length - 1)
        Dim actualtext As String
        ' The payload must be Base64. Otherwise the link is refused with a message.
        Dim linkBytes As Byte()
        Try
            ' Continuing the example, "QV5C" decodes to the three bytes for "A^B". An empty
            ' remainder, as when the text ends in "Input=", decodes to no bytes.
            linkBytes = Convert.FromBase64String(linktext)
        Catch ex As FormatException
            MsgBox("Unable to decode the link. Error: " & ex.Message, MsgBoxStyle.Critical)
            Exit Sub
        End Try
        ' ASCII maps any byte above 127 to "?", so such values show up altered in the grid.
        actualtext = System.Text.Encoding.ASCII.GetString(linkBytes)
        ' "A^B" splits into two parts. An empty string still gives one empty part, so at least one
        ' row is always shown.
        Dim chars As String() = Split(actualtext, "^")
        ' This must run before the loop, so that FieldData has an index for every part. Parts
        ' beyond index 75 get no name and show a blank Field cell.
        LoadFields(chars.Length)
        ' Rows and columns are rebuilt from scratch, so a second decode replaces the first table
        ' instead of adding to it.
        dgvFields.Rows.Clear()
        dgvFields.Columns.Clear()
        dgvFields.Columns.Add("Field", "Field")
        dgvFields.Columns.Add("Data", "Data")
        ' Each column gets half of the grid's current width, measured at decode time.
        dgvFields.Columns(0).Width = dgvFields.Width / 2
        dgvFields.Columns(1).Width = dgvFields.Width / 2
        Dim iter As Integer
        ' Rows start empty after the clear, so the row added in each pass has index iter and lines
        ' up with chars(iter).
        For iter = 0 To chars.Length - 1
            dgvFields.Rows.Add()
            dgvFields.Rows(iter).Cells(0).Value = FieldData(iter)
            dgvFields.Rows(iter).Cells(1).Value = chars(iter)
        Next
    End Sub

    Public Sub LoadFields(ByVal len As Integer)
        ' ReDim takes an upper bound, so len parts give len + 1 slots, and never fewer than the 76
        ' names below. For example, 76 parts give indices 0 to 76.
        ReDim FieldData(Math.Max(len, 75))
        FieldData(0) = "Employee Serial Number"
        FieldData(1) = "Employee PAN"
        FieldData(2) = "First Name"
        FieldData(3) = "Middle Name"
        FieldData(4) = "Last Name"
        FieldData(5) = "Full Name"
        FieldData(6) = "Fathers Name"
        FieldData(7) = "Email Address"
        FieldData(8) = "Date of Birth"
        FieldData(9) = "Gender"
        FieldData(10) = "Designation"
        FieldData(11) = "Period of Employment From"
        FieldData(12) = "Period of Employment To"
        FieldData(13) = "Salary as per Sec 17 1"
        FieldData(14) = "Perquisites under Sec 17 2"
        FieldData(15) = "Profits in lieu of Salary Sec 17 3"
        FieldData(16) = "Total Gross Salary"
        FieldData(17) = "Allowance exempt us 10 LTA"
        FieldData(18) = "Allowance exempt us 10 Tax on Perquisite"
        FieldData(19) = "Allowance exempt us 10 HRA"
        FieldData(20) = "Allowance exempt us 10 Others"
        FieldData(21) = "Total Allowance exempt us 10"
        FieldData(22) = "Balance Gross Salary Allowance"
        FieldData(23) = "Entertainment Allowance"
        FieldData(24) = "Tax on Employment"
        FieldData(25) = "Total Ent Allow Tax on Employment"
        FieldData(26) = "Income chargeable Salaries"
        FieldData(27) = "House Incomea"
        FieldData(28) = "Other Source Income1Other Source Income2Other Source Income3"
        FieldData(29) = "Gross Total Income"
        FieldData(30) = "Section 80C Total"
        FieldData(31) = "Section 80CCC DeductibleAmount"
        FieldData(32) = "Section 80CCD1 DeductiblAmount"
        FieldData(33) = "Section 80CCD1b DeductiblAmount"
        FieldData(34) = "Section 80CCD 2 DeductiblAmount"
        FieldData(35) = "Total of 80C 80CCC 80CCD"
        FieldData(36) = "Section 80D DeductibleAmount"
        FieldData(37) = "Section 80DD DeductibleAmount"
        FieldData(38) = "Section 80DDB DeductibleAmount"
        FieldData(39) = "Section 80E DeductibleAmount"
        FieldData(40) = "Section 80EE DeductibleAmount"
        FieldData(41) = "Section 80U DeductibleAmount"
        FieldData(42) = "Section 80G DeductibleAmount"
        FieldData(43) = "Section 80GG GrossAmount"
        FieldData(44) = "Section 80GG DeductibleAmount"
        FieldData(45) = "Section 80CCG DeductibleAmount"
        FieldData(46) = "Section 80TTA DeductibleAmount"
        FieldData(47) = "Total 80 others"
        FieldData(48) = "Total Deduction"
        FieldData(49) = "Total Income"
        FieldData(50) = "Tax on total Income"
        FieldData(51) = "Rebate 87A"
        FieldData(52) = "Tax after Rebate 87A"
        FieldData(53) = "Surcharge"
        FieldData(54) = "Education Cess"
        FieldData(55) = "Higher Education Cess"
        FieldData(56) = "Tax payable"
        FieldData(57) = "Relief us 89"
        FieldData(58) = "Tax Payable after relief"
        FieldData(59) = "Total TDS"
        FieldData(60) = "Total Tax paid on perquisites"
        FieldData(61) = "Certificate Number from TDSCPC"
        FieldData(62) = "Name of Deductor"
        FieldData(63) = "PAN of Deductor"
        FieldData(64) = "TAN of Deductor"
        FieldData(65) = "Flat/Door/BlockNo"
        FieldData(66) = "Name of Premises"
        FieldData(67) = "Road / Street"
        FieldData(68) = "Area/Block"
        FieldData(69) = "Town/City"
        FieldData(70) = "State of Deductor"
        FieldData(71) = "PIN of Deductor"
        FieldData(72) = "Assessment Year"
        FieldData(73) = "F16 SoftwareVersion"
        FieldData(74) = "ComputerID"
        FieldData(75) = "EncryptionCVal"

    End Sub

    Private Sub Dialog1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLink.TextChanged

    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvFields.CellContentClick

    End Sub
End Class
