Namespace DoImageToPDF
''' <summary>
''' Register dialog. The maker's code check is not part of this program: like a licence
''' server's stand-in, button2_Click refuses every code.
''' </summary>
Public Class RegisterForm

    Private Sub RegisterForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtMNum.Text = getMNum()
        txtCode.Text = ""
    End Sub
    ''' <summary>
    ''' This machine's number, folded from its name, so it stays the same between runs.
    ''' </summary>
    Public Shared Function getMNum() As String
        Dim h As Long = 17
        For Each c As Char In Environment.MachineName.ToUpper()
            h = (h * 31 + AscW(c)) Mod 999999937
        Next
        Return CStr(h)
    End Function
    ''' <summary>
    ''' Answers a code for a machine number; only "Registered" would register, and no code gets it.
    ''' </summary>
    Public Shared Function button2_Click(ByVal MNum As String, ByVal Code As String) As String
        Return "The register code is not valid."
    End Function

    Private Sub button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button2.Click
        MsgBox(button2_Click(getMNum(), txtCode.Text.Trim), MsgBoxStyle.Exclamation, "DoImageToPDF")
    End Sub
End Class
End Namespace
