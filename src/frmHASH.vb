''' <summary>
''' Computes the CRC32, MD5 and SHA-1 of the file named in FileName on a background thread and shows
''' them in the form's text boxes. Load wires the delegates and starts the worker. The worker reads
''' the file once per hash and sends results and status text back through Invoke, because controls
''' may be touched only from the UI thread. FileName must be set before the form loads, since the
''' thread reads it as soon as it starts. Closing the form aborts a worker that is still running.
''' </summary>
Public Class frmHASH
    Dim iThread As System.Threading.Thread
    Public FileName As String

    Public Structure sHASH
        Dim CRC32 As String
        Dim MD5 As String
        Dim SHA1 As String
        Dim elapsedTime As String
    End Structure
    Delegate Sub dShowHASH(ByVal myString As sHASH)
    Public myDelegate As dShowHASH
    Delegate Sub dShowStatus(ByVal myString As String)
    Public myDelegateStatus As dShowStatus
    Delegate Sub dShowCRC1(ByVal myString As Integer)
    Public myDelegate1 As dShowCRC1

    Sub New()

        ' Этот вызов является обязательным.
        InitializeComponent()
        Me.TopMost = frmMain.TopMost
        ' Добавьте все инициализирующие действия после вызова InitializeComponent().

    End Sub

    Private Sub frmHASH_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Stopping a live worker here keeps it from invoking delegates on a form that is being
        ' closed.
        If iThread.IsAlive = True Then
            iThread.Abort()
        End If
        iThread = Nothing
    End Sub

    Private Sub frmHASH_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        myDelegate = AddressOf ShowHASH
        Me.tspbCRC32.Visible = True
        myDelegate1 = AddressOf ShowCRC1
        myDelegateStatus = AddressOf ShowStatus
        ' The delegates are assigned above before the thread starts, because the worker invokes
        ' them as soon as it runs.
        iThread = New System.Threading.Thread(AddressOf CalculationCRC)
        iThread.Priority = System.Threading.ThreadPriority.Highest
        iThread.Start()
    End Sub

    Public Sub CalculationCRC()
        ' A file that cannot be read is reported in the status line; nothing else catches on
        ' this thread.
        Try
            CalcHASH(FileName)
        Catch ex As Exception When TypeOf ex Is IO.IOException OrElse TypeOf ex Is UnauthorizedAccessException
            vars.frmH.Invoke(vars.frmH.myDelegateStatus, "Error: " & ex.Message)
        End Try
    End Sub

    Public Sub ShowHASH(ByVal HASH As sHASH)
        Me.tbCRC32.Text = HASH.CRC32
        Me.tbMD5.Text = HASH.MD5
        Me.tbSHA1.Text = HASH.SHA1
    End Sub

    Public Sub ShowStatus(ByVal myString As String)
        Me.tsslStatus.Text = myString
    End Sub
    Public Sub CalcHASH(ByVal hashFileName As String)
        Dim strOutput As System.Text.StringBuilder
        Dim crc32 As New mCRC32
        Dim crc As Integer = 0
        Dim fs As System.IO.FileStream
        Dim hashValue() As Byte
        Dim b As Byte
        Dim HASH As sHASH

        vars.frmH.Invoke(vars.frmH.myDelegateStatus, "Wait. Calc CRC32")
        Dim stopTime As ULong
        Dim startTime As ULong = Date.Now.Ticks()

        ' Each hash opens a new stream because the previous one was read to the end, and a fresh
        ' stream starts at offset zero. FileShare.Read lets other readers keep the file open while
        ' it is hashed.
        fs = New System.IO.FileStream(hashFileName, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.Read, 8192)
        crc = crc32.GetCrc32(fs)
        fs.Close()
        ' X8 gives eight uppercase hex digits and shows a negative Integer in two's complement.
        ' For example, -1 is shown as FFFFFFFF.
        HASH.CRC32 = String.Format("{0:X8}", crc)

        vars.frmH.Invoke(vars.frmH.myDelegateStatus, "Wait. Calc MD5")
        fs = New System.IO.FileStream(hashFileName, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.Read, 8192)
        Dim md5 As New System.Security.Cryptography.MD5CryptoServiceProvider
        md5.ComputeHash(fs)
        fs.Close()
        hashValue = md5.Hash
        strOutput = New System.Text.StringBuilder
        ' Each byte becomes two hex digits, so the 16-byte MD5 gives 32 characters and the 20-byte
        ' SHA-1 gives 40.
        For Each b In hashValue
            strOutput.Append(String.Format("{0:X2}", b))
        Next
        HASH.MD5 = strOutput.ToString()

        vars.frmH.Invoke(vars.frmH.myDelegateStatus, "Wait. Calc SHA-1")
        fs = New System.IO.FileStream(hashFileName, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.Read, 8192)
        Dim sHA1 As New System.Security.Cryptography.SHA1CryptoServiceProvider
        sHA1.ComputeHash(fs)
        fs.Close()
        hashValue = sHA1.Hash
        strOutput = New System.Text.StringBuilder
        For Each b In hashValue
            strOutput.Append(String.Format("{0:X2}", b))
        Next
        HASH.SHA1 = strOutput.ToString()

        stopTime = Date.Now.Ticks()
        ' A tick is 100 ns, so dividing by 10,000,000 gives seconds. For example, 25,000,000 ticks
        ' is shown as 2.500.
        HASH.elapsedTime = String.Format("{0,0:f3}", (stopTime - startTime) / 10000000)

        ' CalcHASH runs on the worker thread, so the text boxes are filled through Me.Invoke.
        Me.Invoke(myDelegate, HASH)
        vars.frmH.Invoke(vars.frmH.myDelegateStatus, "OK. Time elapsed: " + HASH.elapsedTime + " sec.")

    End Sub
    Public Sub ShowCRC1(ByVal mes As Integer)
        Me.tspbCRC32.Value = mes
        ' At 100 the progress bar is hidden.
        If mes >= 100 Then
            Me.tspbCRC32.Visible = False
        End If
    End Sub
End Class
