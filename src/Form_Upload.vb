''' <summary>
''' Loads a user-chosen data file into the main form's batch, using the file format selected on the
''' main form. Button_Open fills the file-name box from a file dialog. Button_Upload passes that
''' name to Form_Main.batch.ReadBatchRecords, binds the resulting table to the batch grid, and sets
''' the main form's buttons; on error it shows a message and stays open.
''' </summary>
Public Class Form_Upload
    Private Sub Button_Open_Click(sender As Object, e As EventArgs) Handles Button_Open.Click
        Dim ofd As New OpenFileDialog

        ofd.Title = "Open Data File"
        ofd.InitialDirectory = My.Application.Info.DirectoryPath + "/" +
                My.Settings.dfInputDir
        ofd.Filter = "All files (*.*)|*.*"
        ofd.FilterIndex = 1
        ofd.RestoreDirectory = True

        If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TextBox_FileName.Text = ofd.FileName
        End If
    End Sub

    Private Sub Button_Upload_Click(sender As Object, e As EventArgs) Handles Button_Upload.Click
        Try
            Dim FN As String = TextBox_FileName.Text
            Dim format As String = Form_Main.ComboBox_FileFormat.SelectedValue

            ' A blank or whitespace-only name returns without reading the file or closing the
            ' form.
            If FN.Trim = "" Then Return

            Dim errMsg As String = Form_Main.batch.ReadBatchRecords(
                TextBox_FileName.Text, format)

            ' A non-empty string from ReadBatchRecords means failure; throwing it lets the Catch
            ' show the message.
            If errMsg <> "" Then
                Throw New Exception(errMsg)
            End If

            Form_Main.DataGridView_Batch.DataSource = Form_Main.batch.dtblBatch
            Form_Main.InitDGVBatch(format)
            Form_Main.DataGridView_Batch.Refresh()

            ' Calculation is enabled only when the upload produced at least one row.
            If Form_Main.batch.dtblBatch.Rows.Count > 0 Then
                Form_Main.Button_CalcBatch.Enabled = True
            Else
                Form_Main.Button_CalcBatch.Enabled = False
            End If

            Form_Main.Button_SaveBatchToCSV.Enabled = False

            Me.Close()

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Form_Upload_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBox_FileName.Text = ""
    End Sub
End Class
