Public Class frmCRCCalculator
    Public FileName As String
    Public myDelegate As dShowCRCMsg
    Public myDelegatePB As dShowCRCPB

    Sub New()
        ' The InitializeComponent() call is required for Windows Forms designer support.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.TopMost = frmMain.TopMost
    End Sub

    ''' <summary>
    ''' Runs once the form is shown: under Mono a result written into rtbInfo while the form is
    ''' still becoming visible breaks the RichTextBox's layout.
    ''' </summary>
    Private Sub frmCRCCalculator_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        pbCalcCRC.Visible = True

        ' Set before the calculation starts, since the display callbacks write through this
        ' reference rather than Me.
        pFrmCRCCalculator = Me
        pbCalcCRC.Visible = True
        myDelegate = AddressOf ShowCRCMsg
        myDelegatePB = AddressOf ShowCRCPB
        CalculationCRC(FileName)
    End Sub
    Sub ShowCRCMsg(ByVal msg As String)
        pFrmCRCCalculator.rtbInfo.Text = msg
    End Sub
    Sub ShowCRCPB(ByVal msg As Integer)
        ' 100 or more is taken as completion and hides the bar rather than setting Value.
        If msg < 100 Then
            pFrmCRCCalculator.pbCalcCRC.Value = msg
        Else
            pFrmCRCCalculator.pbCalcCRC.Visible = False
        End If
    End Sub
    Delegate Sub dShowCRCMsg(ByVal myString As String)

    Delegate Sub dShowCRCPB(ByVal myString As Integer)

    Private Sub frmCRCCalculator_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing stops any running calculation; the result is not needed here.
        breakCRCCalculation()
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        If breakCRCCalculation() Then
            rtbInfo.Text = "Calculation aborted"
            pbCalcCRC.Visible = False
        Else
            rtbInfo.Text = "No Calculation"
        End If
    End Sub
End Class
