''' <summary>
''' Shared state and helpers of the program: the open connection, the shared reader and command,
''' the temporary tables that dialogs hand back, the logged-in user, and the small SQL, text and
''' grid helpers that every form calls.
''' </summary>
Public Module sysUtils

    Public pubConn As OleDbConnection
    Public pubRead1 As OleDbDataReader
    Public pubComm1 As OleDbCommand
    Public pubTempHash1 As New Hashtable
    Public pubTempHash2 As New Hashtable
    Public pubShareHash As New Hashtable
    Public pubStrTmp1 As String = ""
    Public pubStrTmp3 As String = ""
    Public pubEmpNo As String = ""
    Public pubEmpNam As String = ""
    Public pubEmpId As String = ""
    Public pubEmpTrant As String = ""
    Public frmAccept As Form
    ''' <summary>Display language: 0 as written, 1 traditional, 2 simplified Chinese.</summary>
    Public ShowTyp As Integer = 0

    ''' <summary>The value as a String; the default when it is Nothing or DBNull.</summary>
    Public Function readValue(ByVal value As Object, ByVal strDefault As String) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return strDefault
        Return value.ToString
    End Function

    ''' <summary>The text in the display language that intTyp names.</summary>
    Public Function readValue(ByVal value As Object, ByVal intTyp As Integer) As String
        Dim strText As String = readValue(value, "")
        If intTyp = 1 Then Return StrConv(strText, VbStrConv.TraditionalChinese, &H804)
        If intTyp = 2 Then Return StrConv(strText, VbStrConv.SimplifiedChinese, &H404)
        Return strText
    End Function

    ''' <summary>
    ''' Runs strSql on pubConn. With blRead the open reader is handed back in rd, after the reader
    ''' rd held before is closed (when blClose); otherwise the statement is executed.
    ''' </summary>
    Public Sub ExecSQL(ByVal strSql As String, Optional ByVal blRead As Boolean = False, Optional ByRef rd As OleDbDataReader = Nothing, _
                       Optional ByVal blClose As Boolean = True, Optional ByRef cmd As OleDbCommand = Nothing)
        If blClose AndAlso rd IsNot Nothing AndAlso Not rd.IsClosed Then rd.Close()
        cmd = New OleDbCommand(strSql, pubConn)
        If blRead Then
            rd = cmd.ExecuteReader
        Else
            cmd.ExecuteNonQuery()
        End If
    End Sub

    ''' <summary>The first row's field of "select field from table where…", "" when there is no row.</summary>
    Public Function getFieldValue(ByVal strTab As String, ByVal strField As String, ByVal strWhe As String) As String
        Using rd As OleDbDataReader = New OleDbCommand("select " & strField & " from " & strTab & " " & strWhe, pubConn).ExecuteReader
            If rd.Read Then Return readValue(rd.GetValue(0), "")
        End Using
        Return ""
    End Function

    ''' <summary>Fills the combo and the hash with every row's field, clearing both first when blClear.</summary>
    Public Sub getFieldValues(ByVal strTab As String, ByVal strField As String, ByVal strWhe As String, ByVal blClear As Boolean, _
                              ByVal hash As Hashtable, ByVal cmb As ComboBox)
        If blClear Then
            If hash IsNot Nothing Then hash.Clear()
            If cmb IsNot Nothing Then cmb.Items.Clear()
        End If
        Using rd As OleDbDataReader = New OleDbCommand("select " & strField & " from " & strTab & " " & strWhe, pubConn).ExecuteReader
            While rd.Read
                If hash IsNot Nothing Then hash(hash.Count + 1) = readValue(rd.GetValue(0), "")
                If cmb IsNot Nothing Then cmb.Items.Add(readValue(rd.GetValue(0), ""))
            End While
        End Using
    End Sub

    ''' <summary>Runs the stored procedure; output parameters carry their values back.</summary>
    Public Function exeProc(ByVal strProc As String, ByVal blRead As Boolean, ByVal ParamArray pars() As OleDbParameter) As Boolean
        Dim cmd As New OleDbCommand(strProc, pubConn)
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Parameters.AddRange(pars)
        If blRead Then
            pubRead1 = cmd.ExecuteReader
        Else
            cmd.ExecuteNonQuery()
        End If
        Return True
    End Function

    ''' <summary>The string as a quoted SQL literal, its quotes doubled.</summary>
    Public Function AddYh(ByVal str As String, ByVal intTyp As Integer) As String
        Return "'" & readValue(str, "").Replace("'", "''") & "'"
    End Function

    ''' <summary>The string as a quoted LIKE pattern that matches it anywhere.</summary>
    Public Function FormatLike(ByVal str As String, ByVal intTyp As Integer) As String
        Return AddYh("%" & readValue(str, "") & "%", intTyp)
    End Function

    Public Function returnStr(ByVal blCond As Boolean, ByVal strA As String, ByVal strB As String) As String
        Return IIf(blCond, strA, strB)
    End Function

    ''' <summary>A date picker under the box; the chosen date goes into the box as yyyy-MM-dd.</summary>
    Public Sub showDat(ByVal txt As TextBox)
        Dim frm As New Form With {.FormBorderStyle = FormBorderStyle.FixedToolWindow, .StartPosition = FormStartPosition.Manual, _
                                  .ShowInTaskbar = False, .Text = readValue("选择日期", ShowTyp), .Font = txt.Font}
        Dim cal As New MonthCalendar With {.MaxSelectionCount = 1}
        Dim datTmp As Date
        If Date.TryParse(txt.Text, datTmp) Then cal.SetDate(datTmp)
        AddHandler cal.DateSelected, Sub() frm.DialogResult = DialogResult.OK
        frm.Controls.Add(cal)
        frm.ClientSize = cal.Size
        frm.Location = txt.PointToScreen(New Point(0, txt.Height))
        If frm.ShowDialog = DialogResult.OK Then txt.Text = Format(cal.SelectionStart, "yyyy-MM-dd")
        frm.Dispose()
    End Sub

    ''' <summary>
    ''' Opens a document or URL with the desktop's opener, as Process.Start does on Windows. Mono looks
    ''' the opener xdg-open up on PATH but does not run it, so under Mono it is started by name.
    ''' </summary>
    Public Function ShellOpen(ByVal strFile As String) As Process
        If Type.GetType("Mono.Runtime") Is Nothing Then Return Process.Start(strFile)
        Return Process.Start(New ProcessStartInfo("xdg-open", """" & strFile.Replace("\", "/") & """") With {.UseShellExecute = False})
    End Function

    Public Sub showCursor(ByVal frm As Form)
        frm.Cursor = Cursors.WaitCursor
    End Sub

    Public Sub closeAll(ByVal frm As Form)
        frm.Cursor = Cursors.Default
    End Sub

    ''' <summary>Writes the blob of the row whose keyField equals keyValue to strFile, creating its folder.</summary>
    Public Sub saveFileout(ByVal strFile As String, ByVal strTab As String, ByVal strField As String, ByVal strKey As String, ByVal strKeyValue As String)
        Dim cmd As New OleDbCommand("select " & strField & " from " & strTab & " where " & strKey & "=?", pubConn)
        cmd.Parameters.Add("@key", OleDbType.BigInt).Value = CLng(Val(strKeyValue))
        Dim arrFile As Byte() = CType(cmd.ExecuteScalar, Byte())
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(strFile))
        IO.File.WriteAllBytes(strFile, arrFile)
    End Sub

    ''' <summary>Draws the row number in the row header.</summary>
    Public Sub RowPostPaint(ByVal sender As Object, ByVal e As DataGridViewRowPostPaintEventArgs)
        Dim grd As DataGridView = CType(sender, DataGridView)
        TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString, grd.RowHeadersDefaultCellStyle.Font, _
                              New Rectangle(e.RowBounds.Left, e.RowBounds.Top, grd.RowHeadersWidth - 4, e.RowBounds.Height), _
                              grd.RowHeadersDefaultCellStyle.ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Right)
    End Sub

    ''' <summary>Plain display: nulls as empty text, numbers without trailing zeros.</summary>
    Public Sub CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs)
        If e.Value Is Nothing OrElse IsDBNull(e.Value) Then
            e.Value = "" : e.FormattingApplied = True
        ElseIf TypeOf e.Value Is Decimal AndAlso Not TypeOf CType(sender, DataGridView).Columns(e.ColumnIndex) Is DataGridViewComboBoxColumn Then
            e.Value = CDec(e.Value).ToString("0.####") : e.FormattingApplied = True
        End If
    End Sub

    ''' <summary>A bad cell value is swallowed instead of the grid's error dialog.</summary>
    Public Sub grdDataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs)
        e.ThrowException = False
    End Sub

End Module
