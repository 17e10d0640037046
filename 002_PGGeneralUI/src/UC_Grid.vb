''' <summary>
''' Hosts a Janus GridEX grid, exposes it through MainGrid and handles the control's DotNetBar
''' commands. Each command is chosen by its string CommandParameter. Some commands toggle grid view
''' options or export the grid to Excel inside the control. Refresh and preview only raise events,
''' so their work happens in handlers that the hosting form subscribes.
''' </summary>
Public Class UC_Grid
    Public ReadOnly Property MainGrid As Janus.Windows.GridEX.GridEX
        Get
            Return Me.GridEX_Main
        End Get
    End Property

    ''' <summary>
    ''' These events carry no arguments, so handlers must read any state they need from the control,
    ''' for example through MainGrid.
    ''' </summary>
    Public Event OnIsRefreshButtonPressed()
    Public Event OnIsPreviewButtonPressed()
    Public Event OnIsfieldchoicerButtonPressed()
    ''' <summary>
    ''' A string parameter that matches no case falls through the Select Case and does nothing,
    ''' while a non-string parameter shows a message box instead.
    ''' </summary>
    Private Sub CommandGridOptions_Executed(ByVal sender As Object, ByVal e As EventArgs) Handles CommandGridOptions.Executed
        Dim bs As DevComponents.DotNetBar.ICommandSource = TryCast(sender, DevComponents.DotNetBar.ICommandSource)
        If TypeOf bs.CommandParameter Is String Then
            Dim commandName As String = CStr(bs.CommandParameter)
            Select Case commandName
                Case "refreshgrid"
                    RaiseEvent OnIsRefreshButtonPressed()
                Case "ShowGrop"
                    Me.GridEX_Main.GroupByBoxVisible = Not Me.GridEX_Main.GroupByBoxVisible
                Case "Showadvancedfilter"
                    Me.FilterEditor_main.Visible = Not Me.FilterEditor_main.Visible
                Case "ShowFilterrow"
                    ' Any FilterMode other than Automatic counts as off, so the filter row is
                    ' turned on.
                    If Me.GridEX_Main.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic Then
                        Me.GridEX_Main.FilterMode = Janus.Windows.GridEX.FilterMode.None
                    Else
                        Me.GridEX_Main.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
                    End If
                Case "showtotal"
                    ' Any TotalRow value other than True, including an inherited default, switches
                    ' the total row on.
                    If Me.GridEX_Main.TotalRow = Janus.Windows.GridEX.InheritableBoolean.True Then
                        Me.GridEX_Main.TotalRow = Janus.Windows.GridEX.InheritableBoolean.False
                    Else
                        Me.GridEX_Main.TotalRow = Janus.Windows.GridEX.InheritableBoolean.True
                    End If
                Case "showrowselector"
                    ' The root table must contain a column keyed "ChekedColumn" for this toggle to
                    ' work.
                    Me.GridEX_Main.RootTable.Columns("ChekedColumn").Visible = Not Me.GridEX_Main.RootTable.Columns("ChekedColumn").Visible
                Case "showfieldchoicer"
                    Me.Grid_FieldChooser.GridEX = Me.GridEX_Main

                    ' Visibility follows the button's checked state rather than flipping, which
                    ' keeps the chooser and the button in step.
                    Me.Grid_FieldChooser.Visible = Me.ButtonShowfieldchoicer.Checked
                    RaiseEvent OnIsfieldchoicerButtonPressed()
                Case "btnCmd_Export_To_Excel"
                    Me.SaveFileDialog1.Filter = "Excel files (*.xls)|*.xls"
                    Me.SaveFileDialog1.FilterIndex = 2
                    Me.SaveFileDialog1.RestoreDirectory = True
                    If Me.SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                        ' FileMode.Create overwrites an existing file, and the Using block closes
                        ' the stream before the file is opened below.
                        Using st As New IO.FileStream(Me.SaveFileDialog1.FileName, IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.None)
                            Me.GridEXExporter1.Export(st)
                        End Using
                    Else
                        Return
                    End If
                    Process.Start(Me.SaveFileDialog1.FileName)
                Case "btn_Preview"
                    Try
                        ' Exceptions thrown by the host's preview handlers are caught here and
                        ' shown in full in a message box.
                        RaiseEvent OnIsPreviewButtonPressed()
                    Catch ex As Exception
                        DevComponents.DotNetBar.MessageBoxEx.Show(ex.ToString, "خطا", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    End Try
            End Select
        Else
            DevComponents.DotNetBar.MessageBoxEx.Show("This command must have CommandParameter set to the URL you want to navigate to.")
        End If
    End Sub

End Class
