Public Class Form1

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim sAppName, sUniqueID, lockFileName As String
        Dim retval As Integer

        sAppName = "CoLockTest"
        'access cCheckLock() to check status
        lockFileName = "CoLockTest.clk"
        sUniqueID = "87654321"

        ' check the product
        retval = cCheckLock(sAppName, lockFileName, sUniqueID, 2, 1)

        ' Any result other than Successful ends the program after the message, and End stops it at
        ' once without running the form's closing events.
        If retval <> Successful Then
            MsgBox("Registration failed!")
            End
        Else
            MsgBox("Program is registered.")

        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim sAppName, sUniqueID, lockFileName, sOutput As String
        Dim typeVal As Integer

        ' These values, including typeVal, match the ones Button1 checks, so the window shows the
        ' same product's registration.
        sAppName = "CoLockTest"
        lockFileName = "CoLockTest.clk"

        sUniqueID = "87654321"

        typeVal = 2
        sOutput = ""

        ShowLockWindow(sAppName, lockFileName, sUniqueID, typeVal, sOutput, 1)
    End Sub
End Class
