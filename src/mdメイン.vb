''' <summary>
''' Shared state and helpers for the application. RegistryGetSub loads saved settings into the
''' public fields. CommonInitializeSub then derives the theme colours from MainBgColor and measures
''' DPI, so it needs RegistryGetSub to run first and Frm1 to be assigned. RegistrySaveSub writes the
''' settings back from the controls on frmConfiguration. The byte-flipping helpers turn stored ID
''' and password text into readable text and back, and FileAttrResetSub clears attributes in a
''' folder tree.
''' </summary>
Module mdメイン
    Public oleCn As OleDb.OleDbConnection
    Public oleCmd As OleDb.OleDbCommand
    Public oleReader As OleDb.OleDbDataReader
    Public oleDa As OleDb.OleDbDataAdapter
    Public dtSet As DataSet
    Public dtTable As DataTable
    Public dtRow As DataRow
    Public Frm1 As Form1
    Public TALNOREL_Path As String
    Public IDPasswordFolder As String
    Public IDPasswordFile As String
    Public DocFolderPath As String
    Public keyRL(2) As String
    Public keyValue(2) As Short
    Public pwMaskSw As Short
    Public gateOpenSw As Short
    Public keyLockSw As Short
    Public guidanceSw As Boolean
    Public BunruiSave As String
    Public MainBgColor As System.Drawing.Color
    Public BaseColor As System.Drawing.Color
    Public BaseMiddleColor As System.Drawing.Color
    Public BaseMiddleColor2 As System.Drawing.Color
    Public BaseLightColor As System.Drawing.Color
    Public perDPIX As Single
    Public perDPIY As Single
    Dim Heightw As Integer
    Dim Widthw As Integer
    Public nCircleImg(9) As Drawing.Image
    Public handleImg(4) As Drawing.Image
    Enum mBoxStyle
        Critical = MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground
        Information = MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground
        Question = MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground
        Exclamation = MsgBoxStyle.Exclamation + MsgBoxStyle.MsgBoxSetForeground
    End Enum
    Public Sub RegistryGetSub()

        ' The colour is stored as a Win32 colour integer. The default "&H888888" converts to a mid
        ' grey.
        MainBgColor = System.Drawing.ColorTranslator.FromWin32(GetSetting("BelneRix.NP", "StartUp", "MainBgColor", "&H888888"))

        DocFolderPath = GetSetting("BelneRix.NP", "Startup", "DocFolderPath", IO.Path.GetPathRoot(Application.StartupPath))
        pwMaskSw = GetSetting("BelneRix.NP", "Startup", "pwMaskSw", 0)
        gateOpenSw = GetSetting("BelneRix.NP", "Startup", "gateOpenSw", 0)
        keyLockSw = GetSetting("BelneRix.NP", "Startup", "keyLockSw", 0)

        ' The stored key has three button/count pairs separated by "/". For example, "L/3/R/5//2"
        ' splits into L,3,R,5,"",2, so keyRL = L,R,"" and keyValue = 3,5,2. An empty count becomes
        ' 1, but the built-in default "/0//0//0" gives counts of 0.
        With Split(GetSetting("BelneRix.NP", "Startup", "Key", "/0//0//0"), "/")
            keyRL(0) = .GetValue(0)
            keyRL(1) = .GetValue(2)
            keyRL(2) = .GetValue(4)
            keyValue(0) = IIf(.GetValue(1) <> "", .GetValue(1), 1)
            keyValue(1) = IIf(.GetValue(3) <> "", .GetValue(3), 1)
            keyValue(2) = IIf(.GetValue(5) <> "", .GetValue(5), 1)
        End With

        guidanceSw = CType(GetSetting("BelneRix.NP", "Startup", "Guidance", False), Boolean)

    End Sub
    ''' <summary>
    ''' Reads the current values from frmConfiguration's controls, so that form must still hold its
    ''' controls when this runs. CheckState stores 1 for checked and 0 for unchecked.
    ''' </summary>
    Public Sub RegistrySaveSub()
        Dim Kkey1 As String
        Dim Kkey2 As String
        Dim Kkey3 As String

        SaveSetting("BelneRix.NP", "Startup", "MainBgColor", System.Drawing.ColorTranslator.ToWin32(frmConfiguration.Label1.BackColor))

        SaveSetting("BelneRix.NP", "Startup", "DocFolderPath", DocFolderPath)
        SaveSetting("BelneRix.NP", "Startup", "pwMaskSw", frmConfiguration.CheckBox2.CheckState)
        SaveSetting("BelneRix.NP", "Startup", "gateOpenSw", frmConfiguration.CheckBox3.CheckState)
        SaveSetting("BelneRix.NP", "Startup", "keyLockSw", frmConfiguration.CheckBox1.CheckState)

        ' "(選択)" means no button was chosen and writes only the separator. "左ｸﾘｯｸ" writes L, and
        ' any other text writes R. This matches the layout that RegistryGetSub parses.
        Kkey1 = CStr(IIf(frmConfiguration.ComboBox1(0).Text = "(選択)", "/", IIf(frmConfiguration.ComboBox1(0).Text = "左ｸﾘｯｸ", "L/", "R/")))
        Kkey2 = CStr(IIf(frmConfiguration.ComboBox1(1).Text = "(選択)", "/", IIf(frmConfiguration.ComboBox1(1).Text = "左ｸﾘｯｸ", "L/", "R/")))
        Kkey3 = CStr(IIf(frmConfiguration.ComboBox1(2).Text = "(選択)", "/", IIf(frmConfiguration.ComboBox1(2).Text = "左ｸﾘｯｸ", "L/", "R/")))

        SaveSetting("BelneRix.NP", "Startup", "Key", Kkey1 & frmConfiguration.NumericUpdown1(0).Text & "/" &
                    Kkey2 & frmConfiguration.NumericUpdown1(1).Text & "/" &
                    Kkey3 & frmConfiguration.NumericUpdown1(2).Text)

    End Sub

    Public Sub CommonInitializeSub()
        Dim BColc As TALNOREL_ClassLibrary.BaseColorComp
        Dim grfx As Drawing.Graphics
        BColc = New TALNOREL_ClassLibrary.BaseColorComp(MainBgColor, "render")
        BaseColor = BColc.BaseColorPro
        BaseMiddleColor = BColc.BaseMiddleColorPro
        BaseMiddleColor2 = BColc.BaseMiddleColor2Pro
        BaseLightColor = BColc.BaseLightColorPro
        BColc = Nothing

        grfx = Frm1.CreateGraphics
        ' These are scale factors against 96 DPI. For example, a 144 DPI screen gives 1.5.
        perDPIX = grfx.DpiX / 96
        perDPIY = grfx.DpiY / 96
        grfx.Dispose()

    End Sub

    ''' <summary>
    ''' Turns a database null into an empty string so that field values can be shown or compared as
    ''' text.
    ''' </summary>
    Public Function DBNullConv(ByRef data As Object) As String
        Return IIf(IsDBNull(data) = True, "", data)
    End Function

    Public Function IDEncrypt(ByRef IDData As String) As String
        Dim SData As String
        SData = IIf(IsDBNull(IDData) = True, "", IDData)
        encryptSub(SData)
        Return SData
    End Function
    Public Function PWDEncrypt(ByRef PWDData As String) As String
        Dim SData As String
        SData = IIf(IsDBNull(PWDData) = True, "", PWDData)
        encryptSub(SData)
        Return SData
    End Function
    Public Function PWDEncrypt2(ByRef PWDData As String) As String
        Dim SData As String
        SData = IIf(IsDBNull(PWDData) = True, "", PWDData)
        encryptSub(SData)
        ' When masking is on (pwMaskSw = 1), a non-empty password is shown as ten asterisks,
        ' whatever its real length. An empty password stays empty.
        If SData <> "" And pwMaskSw = 1 Then SData = "**********"
        Return SData
    End Function
    ''' <summary>
    ''' Flips every bit of each byte in the UTF-16 form of the text, in place. Running it twice
    ''' gives back the original text, so the same routine both encodes and decodes. Empty text is
    ''' left unchanged.
    ''' </summary>
    Public Sub encryptSub(ByRef paraData As String)
        Dim bytData() As Byte
        Dim ii As Integer
        If paraData <> "" Then
            bytData = System.Text.Encoding.Unicode.GetBytes(paraData)
            For ii = 0 To UBound(bytData)
                bytData(ii) = bytData(ii) Xor 255
            Next
            paraData = System.Text.Encoding.Unicode.GetString(bytData)
        End If
    End Sub

    ''' <summary>
    ''' Recursively walks the folder tree. On every file and subfolder it sets Normal and then
    ''' Archive, which replaces any read-only or hidden flags with Archive alone.
    ''' </summary>
    Public Sub FileAttrResetSub(ByVal DirName As String)
        Dim f As String
        For Each f In System.IO.Directory.GetFiles(DirName)
            System.IO.File.SetAttributes(f, System.IO.FileAttributes.Normal)
            System.IO.File.SetAttributes(f, System.IO.FileAttributes.Archive)
        Next
        For Each f In System.IO.Directory.GetDirectories(DirName)
            System.IO.File.SetAttributes(f, System.IO.FileAttributes.Normal)
            System.IO.File.SetAttributes(f, System.IO.FileAttributes.Archive)
            ' Each subfolder's own attributes are reset before its contents are processed.
            FileAttrResetSub(f)
        Next
    End Sub
End Module
