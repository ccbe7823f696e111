Imports Ixtelix.Ces.Api
Imports System.Globalization
Imports System.Threading
Imports System.Windows
Imports System.Windows.Threading

''' <summary>
''' Interaktionslogik für "Application.xaml"
''' </summary>
Partial Public Class Application
    Inherits System.Windows.Application

    Public Sub New()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("de-CH")
        Thread.CurrentThread.CurrentUICulture = New CultureInfo("de-CH")
    End Sub

    ''' <summary>
    ''' Shows the message and stack trace of any exception the dispatcher does not handle. Because
    ''' e.Handled is left unset, WPF's default handling of the exception continues after the box is
    ''' closed.
    ''' </summary>
    Private Sub Application_DispatcherUnhandledException(
                                                        sender As Object,
                                                        e As System.Windows.Threading.DispatcherUnhandledExceptionEventArgs) Handles Me.DispatcherUnhandledException
        If e.Exception IsNot Nothing Then
            System.Windows.MessageBox.Show(e.Exception.Message & vbCrLf & "StackTrace:" & vbCrLf & e.Exception.StackTrace, "Error", MessageBoxButton.OK, MessageBoxImage.Error)
        End If
    End Sub

    Private Sub Application_Startup(sender As Object, e As StartupEventArgs) Handles Me.Startup
        ' Settings are initialised from the command-line arguments before GlobalSettings.IsAdmin
        ' is read below.
        GlobalSettings.Initialize(Environment.GetCommandLineArgs)

        Try
            Dim vm As MainWindowViewModel
            If GlobalSettings.IsAdmin Then
                ' In admin mode, a failed customer-file path check ends the application with exit
                ' code 1 before any window is created.
                If Not HelperFunctions.CheckCustomerFilePath() Then
                    Shutdown(1)
                    Exit Sub
                End If
                Dim customerFile = HelperFunctions.GetCustomerFile
                vm = New MainWindowViewModel(customerFile)
            Else
                vm = New MainWindowViewModel
                Dim cesFilePath = CesFile.GetCesPathFromRegistry
                ' In non-admin mode, the CES file path comes from the registry, and an empty path
                ' is thrown as an error. The Catch below shows that message and shuts the
                ' application down.
                If String.IsNullOrWhiteSpace(cesFilePath) = True Then Throw New InvalidOperationException("Pfad zur Ces Datei ""atusces.txt"" konnte in der Registry nicht gefunden werden.")
                Dim cesDir = IO.Path.GetDirectoryName(cesFilePath)
                ' Makes sure the folder exists before a CesFile is built on that path.
                If Not IO.Directory.Exists(cesDir) Then IO.Directory.CreateDirectory(cesDir)

                vm.CesFile = New CesFile(cesFilePath)

                ' A "cessgstartlic.txt" file next to the executable selects the Sg partner and
                ' skips the login. Otherwise, cancelling the login dialog exits with code 1.
                If IO.File.Exists(IO.Path.Combine(System.Windows.Forms.Application.StartupPath, "cessgstartlic.txt")) Then
                    vm.CesFile.ProductPartner = ProductPartner.Sg
                Else
                    Using frmLogin As New FormLogin
                        frmLogin.CesFile = vm.CesFile
                        If frmLogin.ShowDialog = System.Windows.Forms.DialogResult.Cancel Then
                            Shutdown(1)
                            Exit Sub
                        End If
                    End Using
                    vm.CesFile.ProductPartner = ProductPartner.IxteLix
                End If
            End If

            ' The window is created only after the view model is fully prepared, and its
            ' DataContext is set before Show.
            MainWindow = New MainWindow()
            MainWindow.DataContext = vm
            MainWindow.Show()

            ' An admin with no customers is prompted to create one right away.
            If vm.IsAdmin AndAlso vm.Customers.Count = 0 Then
                ' Kein Kunde vorhanden
                System.Windows.MessageBox.Show("Bitte erstellen Sie zunächst einen Kunden.", "Kein Kunde vorhanden", MessageBoxButton.OK, MessageBoxImage.Information)

                vm.CreateCustomer()
                vm.IsNotNew = False
            End If
        Catch ex As Exception
            ' Any startup failure, including the registry error, is shown and ends the application
            ' with exit code 1.
            System.Windows.MessageBox.Show(ex.Message, "Ces Startup Error", MessageBoxButton.OK, MessageBoxImage.Error)
            Shutdown(1)
        End Try
    End Sub

End Class
