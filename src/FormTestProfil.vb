' Shows a dialog that tests the database connection of the assigned CesProfile as soon as it is
' shown, records each outcome as a TestLog entry in the bound grid and stores the resulting status
' on the profile. Topal profiles are checked through TopalConnect; all other types open an ODBC
' connection built from the profile's connection string. After an ODBC failure the user may be
' offered to create the database, either directly for Anywhere or through FormCreatDatabase.
' CesProfile must be assigned before the form is shown, because the Shown handler does nothing
' while it is Nothing.
Imports System.Data.Odbc
Imports System.Drawing.Printing
Imports Ixtelix.Ces.Api
Imports Ixtelix.InterfaceTo

Public Class FormTestProfil

#Region "New"

    Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Icon = My.Resources.Ces
    End Sub

#End Region

#Region "Properties"

    Private _cesProfile As CesProfile
    ''' <summary>
    ''' The setter clears the profile's existing TestLogs and binds them to the grid, so each test
    ''' starts with an empty protocol. Assigning Nothing leaves the previous binding in place.
    ''' </summary>
    Public Property CesProfile As CesProfile
        Get
            Return _cesProfile
        End Get
        Set(value As CesProfile)
            _cesProfile = value
            If _cesProfile IsNot Nothing Then
                CesProfile.TestLogs.Clear()
                BindingSourceTestLogs.DataSource = CesProfile.TestLogs
            End If
        End Set
    End Property

#End Region

#Region "Events"

    Private Sub tsb_Close_Click(sender As Object, e As EventArgs) Handles tsb_Close.Click
        ' Ignore marks that the dialog was closed through the toolbar button rather than by a test
        ' result.
        DialogResult = DialogResult.Ignore
        Close()
    End Sub

    Private Sub FormTestProfil_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        Dim createDbAnswer As Boolean = False

        If CesProfile IsNot Nothing Then

            ' Both outcomes of the Topal check exit the method, so Topal profiles never reach the
            ' ODBC test or the create-database prompt.
            If CesProfile.DBType = DatabaseType.Topal AndAlso CesProfile.ProductId = Products.Topal Then
                Dim topalConnect As New TopalConnect
                Dim errorMessages As String = ""
                Dim returnMessage = topalConnect.ConnectTopal(CesProfile, True, errorMessages)
                ' An empty or whitespace return value counts as failure, and the text left in
                ' errorMessages is appended to the log message.
                If String.IsNullOrWhiteSpace(returnMessage) Then
                    CesProfile.TestLogs.Add(New TestLog With {.Status = StatusType.error, .Text = "Verbindung fehlgeschlagen", .Message = $"Es konnte kein Verbindung zum Topalserver hergestellt werden.{vbNewLine}{errorMessages}"})
                    CesProfile.Status = StatusType.error
                    CesProfile.Save()
                    Exit Sub
                Else
                    CesProfile.TestLogs.Add(New TestLog With {.Status = StatusType.ok, .Text = "Verbindung erfolgreich", .Message = $"Verbindung zum Topalserver konnte erfolgreich hergestellt werden.{vbNewLine}{returnMessage}"})
                    CesProfile.Status = StatusType.ok
                    CesProfile.Save()
                    Exit Sub
                End If
            End If

            Dim connectionString As String = CesProfile.ConnectionString
            Using connection As New OdbcConnection(connectionString)
                Try
                    CesHelper.SetWaitCursor()
                    If connection.State = ConnectionState.Open Then
                        connection.Close()
                    End If
                    ' For Anywhere profiles the log file is handled by FixAnyLogfile before the
                    ' connection is opened.
                    If CesProfile.DBType = DatabaseType.Anywhere Then
                        CesHelper.FixAnyLogfile(CesProfile)
                    End If
                    connection.Open()
                    CesProfile.TestLogs.Add(New TestLog With {.Status = StatusType.ok, .Text = "Verbindung erfolgreich", .Message = "Verbindung zur Datenbank konnte erfolgreich hergestellt werden."})
                    CesProfile.Status = StatusType.ok
                    CesProfile.Save()
                Catch ex As OdbcException
                    CesProfile.TestLogs.Add(New TestLog With {.Status = StatusType.error, .Text = "Verbindung fehlgeschlagen", .Message = "Error: " & ex.Message})
                    CesProfile.Status = StatusType.error
                    CesProfile.Save()
                    If CesProfile.DBType = DatabaseType.Anywhere Then
                        createDbAnswer = Not IO.File.Exists(CesProfile.GetAnyDBFullPath())
                    Else
                        createDbAnswer = True
                    End If
                Catch ex As Exception
                    CesProfile.TestLogs.Add(New TestLog With {.Status = StatusType.error, .Text = "Verbindung fehlgeschlagen", .Message = "Error: " & ex.Message})
                    CesProfile.Status = StatusType.error
                    CesProfile.Save()
                    createDbAnswer = False
                Finally
                    ' The wait cursor is removed on success and on every caught failure.
                    CesHelper.RemoveWaitCursor()
                End Try

            End Using

            ' The prompt appears only when both the flag and CanCreateDB are True. Its default
            ' button is No, so pressing Enter declines creation.
            If createDbAnswer AndAlso CesProfile.CanCreateDB AndAlso MessageBox.Show("Datenbank konnte nicht gefunden werden möchten Sie diese jetzt erstellen?", "Datenbank erstellen?", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                ' The failed-connection entries are cleared so that the grid shows only the
                ' outcome of the creation attempt.
                CesProfile.TestLogs.Clear()
                If CesProfile.DBType = DatabaseType.Anywhere Then
                    ' If CreateAnyDb returns False, nothing is logged and the profile keeps the
                    ' error status saved above.
                    If CesHelper.CreateAnyDb(CesProfile) Then
                        Dim message = $"Die Anywhere Datenbank ""{CesProfile.DBName}"" wurde erfolgreich erstellt."
                        MessageBox.Show(message, "Datenbank", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        CesProfile.TestLogs.Add(New TestLog With {.Status = StatusType.ok, .Text = "Datenbank", .Message = message})
                        CesProfile.Status = StatusType.ok
                        CesProfile.Save()
                    End If
                Else

                    Using createDatabaseForm As New FormCreatDatabase
                        createDatabaseForm.CesProfile = CesProfile
                        Dim createResult = createDatabaseForm.ShowDialog
                        If createResult = System.Windows.Forms.DialogResult.OK Then
                            CesProfile.TestLogs.Add(New TestLog With {.Status = StatusType.ok, .Text = "Datenbank", .Message = "Die Datenbank wurde erfolgreich erstellt."})
                            CesProfile.Status = StatusType.ok
                            CesProfile.Save()
                        ElseIf createResult = System.Windows.Forms.DialogResult.Cancel Then
                            CesProfile.TestLogs.Add(New TestLog With {.Status = StatusType.none, .Text = "Datenbank", .Message = "Erstellen der Datenbank wurde abgebrochen."})
                        End If
                    End Using


                End If

            End If

        End If


    End Sub

    ''' <summary>
    ''' The grid is rendered at its current on-screen size and drawn at the page origin, so only its
    ''' visible area is printed, on a single page.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument1.PrintPage

        Dim bmp = New Bitmap(dgv_Protocol.Width, dgv_Protocol.Height)
        Try
            dgv_Protocol.DrawToBitmap(bmp, New Rectangle(0, 0, dgv_Protocol.Width, dgv_Protocol.Height))
            e.Graphics.DrawImage(bmp, 0, 0)
        Catch ex As Exception
            MsgBox("Eine Exeption wurde ausgelöst:" & vbNewLine & ex.Message)
        End Try
        ' The bitmap is disposed after the Try block, so it is released even when drawing fails.
        bmp.Dispose()


    End Sub

    Private Sub tsb_Print_Click(sender As Object, e As EventArgs) Handles tsb_Print.Click
        Try
            PrintDocument1.Print()
        Catch ex As Exception
            MsgBox("Eine Exeption wurde ausgelöst:" & vbNewLine & ex.Message)
        End Try
    End Sub

#End Region

End Class
