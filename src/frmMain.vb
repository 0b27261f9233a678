Option Strict Off
Option Explicit On 
Public Class frmMain
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        Dim strmanifest, strMe As String

        strMe = System.Windows.Forms.Application.ExecutablePath
        ' The manifest is kept beside the executable, whatever the current directory.
        strmanifest = strMe & ".manifest"
        If System.IO.File.Exists(strmanifest) Then
            'We exit....if we have a .manifest file.
            'This code REQUIRES a zxpicreaper.exe.manifest file to exist in order to
            'run. Can give Progress a better UI look.
            'Here I have taken it upon myself to create a Zxpicreaper.exe.manifest file,
            'with this code, if it didn't already exist.
        Else
            FileOpen(1, strmanifest, OpenMode.Binary)
            FilePut(1, "<?xml version='1.0' encoding='UTF-8' standalone='yes'?>" & vbCrLf)
            FilePut(1, "<assembly xmlns='urn:schemas-microsoft-com:asm.v1' manifestVersion='1.0'>" & vbCrLf)
            FilePut(1, "<assemblyIdentity version='1.0.0.0' processorArchitecture='X86' name='zx.exe' type='win32' />" & vbCrLf)
            FilePut(1, "<description>zxapplication</description>" & vbCrLf)
            FilePut(1, "<dependency>" & vbCrLf)
            FilePut(1, "<dependentAssembly>" & vbCrLf)
            FilePut(1, "<assemblyIdentity type='win32' name='Microsoft.Windows.Common-Controls' version='6.0.0.0' processorArchitecture='X86' publicKeyToken='6595b64144ccf1df' language='*' />" & vbCrLf)
            FilePut(1, "</dependentAssembly>" & vbCrLf)
            FilePut(1, "</dependency>" & vbCrLf)
            FilePut(1, "</assembly>" & vbCrLf)
            FileClose(1)
            ' A manifest is read only when a process starts, so a new instance is launched by its
            ' full path and this one ends.
            Shell(strMe, AppWinStyle.NormalFocus, False)
            End
        End If
    End Sub

    <STAThread()> Public Shared Sub Main()
        Application.Run(New frmMain)
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        ' These strings must match the Tag values set on the toolbar buttons in the designer.
        Select Case e.Button.Tag
            Case "tbGather"
                CT.frmMain = Me
                Call GatherLinks()
            Case "tbSave"
                Call DownLoad()
            Case "tbStopSave"
                MsgBox("Cancel Save Routine")
            Case "tbClear"
                ImageList.Items.Clear()
            Case "tbCount"
                Dim strMessage As String
                strMessage = "You Have " & ImageList.Items.Count & " Links Gathered"
                MsgBox(strMessage, MsgBoxStyle.ApplicationModal, "ZXpicReaper")
            Case "tbAbout"
                MsgBox("ZXpicReaper Version 2.0" & vbCr & vbCr & "Copyright 2002, Chris Doe", MsgBoxStyle.ApplicationModal, "ZXpicReaper")
            Case "tbHelp"
                Help.ShowHelp(Me, "zxpicreaper.chm")
            Case "tbExit"
                If ImageList.Items.Count <> 0 Then
                    Dim Msg As String
                    Dim Style As MsgBoxStyle
                    Dim Title As String
                    Dim Response As Microsoft.VisualBasic.MsgBoxResult
                    ' Define message.
                    Msg = "You Have Not Downloaded all Gathered Links." & vbCr & "Do You Want to Exit and Lose the Links?"
                    ' Define buttons and other characteristics.
                    Style = MsgBoxStyle.YesNo
                    Title = "ZXpicReaper"
                    ' Display message.
                    Response = MsgBox(Msg, Style, Title)
                    ' With MsgBoxStyle.YesNo, only Yes or No can come back.
                    If Response = MsgBoxResult.Yes Then    ' User chose Yes.
                        End
                    Else    ' User chose No.
                        txtURL.Select()
                    End If
                Else
                    End
                End If
        End Select
    End Sub
    Private Sub GatherLinks()

        If txtURL.Text = ("") Then
            MsgBox("You Have Not Entered a URL", MsgBoxStyle.ApplicationModal, "ZXpicReaper")
            Exit Sub
        End If

        If UCase(Microsoft.VisualBasic.Left(txtURL.Text, 7)) <> "HTTP://" And UCase(Microsoft.VisualBasic.Left(txtURL.Text, 8)) <> "HTTPS://" Then
            txtURL.Text = "http://" & txtURL.Text
        End If

        Box1.Text = ""

        ' temp.zxr is overwritten on every gather and loaded as plain text, so the raw page source
        ' is what gets parsed for anchors.
        Try
            WebClient1.DownloadFile(txtURL.Text, "temp.zxr")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.ApplicationModal, "ZXpicReaper")
            Exit Sub
        End Try
        Box1.LoadFile("temp.zxr", RichTextBoxStreamType.PlainText)
        StripAnchors()

        Dim I As Integer
        ' The loop runs backwards so that removing an item does not shift the indexes still to be
        ' visited.
        For I = AnchorList.Items.Count - 1 To 0 Step -1
            ' Only the last four characters are compared, so ".jpeg" is matched as "jpeg". For
            ' example, "x/a.JPEG" gives "JPEG", which LCase turns into "jpeg".
            Dim varExtension As String = Microsoft.VisualBasic.Right(AnchorList.Items(I), 4)
            If LCase(varExtension) <> ".jpg" And LCase(varExtension) <> "jpeg" And LCase(varExtension) <> ".gif" Then
                AnchorList.Items.Remove(AnchorList.Items(I))
            End If
        Next I

        If AnchorList.Items.Count = 0 Then
            MsgBox("No Valid Links were Found", MsgBoxStyle.ApplicationModal, "ZXpicReaper")
            Exit Sub
        End If

        Call NormalizeURL()

    End Sub

    Private Sub Label1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        Dim varPath As String = ""
        Dim dlgResult As DialogResult
        dlgResult = SaveFileDialog1.ShowDialog()

        If dlgResult = DialogResult.OK Then
            varPath = SaveFileDialog1.FileName
            FindLastSlash(varPath, "F")
            lblDownFolder.Text = Microsoft.VisualBasic.Left(varPath, ReturnPos)
            ' Only the folder part of the chosen path is kept. It goes to the VB registry
            ' settings, which frmMain_Load reads back.
            SaveSetting("ZXpicReaper", "Paths", "DownFolder", lblDownFolder.Text)
        End If

    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = 20
        Me.Left = 20
        lblDownFolder.Text = GetSetting("ZXpicReaper", "Paths", "DownFolder", "C:\")
    End Sub

    Private Sub ImageList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ImageList.DoubleClick
        Dim SelectedIndex As Integer

        SelectedIndex = ImageList.SelectedIndex
        If ImageList.Items.Count = 0 Then
            MsgBox("You Have Not Gathered any Links", MsgBoxStyle.ApplicationModal, "ZXpicReaper")
            Exit Sub
        End If
        If SelectedIndex = -1 Then Exit Sub

        ' One preview form is created and then reused for every later double-click.
        If CT.frmPreview Is Nothing Then
            CT.frmPreview = New frmPreview()
        End If

        CT.frmPreview.Show()
        CT.frmPreview.PreviewBrowser.Navigate(ImageList.Items(SelectedIndex))

    End Sub

    Private Sub DownLoad()
        Dim strSource As String = "" 'Will hold a parsed individual image (return) from Images Array
        Dim I As Integer 'counter

        If ImageList.Items.Count = 0 Then
            MsgBox("You Have Not Gathered any Links to Download", MsgBoxStyle.ApplicationModal, "ZXpicReaper")
            Exit Sub
        End If
        'We are going to step through the list backwards
        'because as we remove successful downloads, the count
        'that determines the end of the For Next loop will adjust.
        For I = ImageList.Items.Count - 1 To 0 Step -1
            ' A failed download does not stop the loop, and its link stays on the list.
            On Error Resume Next
            strSource = ImageList.Items(I)

            Call FindFileName(ImageList.Items(I))
            ' Only the final path segment is joined to the folder, so the file lands directly in
            ' lblDownFolder.
            ReturnFile = LeafName(ReturnFile)
            ' Existing names are prefixed with "ZX" until one is free. If "a.jpg" and "ZXa.jpg"
            ' both exist, the result is "ZXZXa.jpg".
            Do While Dir(lblDownFolder.Text & ReturnFile) <> ""
                If Dir(lblDownFolder.Text & ReturnFile) <> "" Then
                    ReturnFile = "ZX" & ReturnFile
                End If
            Loop

            ' The folder text must end in a separator, as the default "C:\" does, because it is
            ' joined to the file name directly.
            WebClient1.DownloadFile(strSource, lblDownFolder.Text & ReturnFile)

            If Err.Number = 0 Then ImageList.Items.Remove(ImageList.Items(I))

        Next

    End Sub

    Private Function LeafName(ByVal strName As String) As String
        If strName Is Nothing Then
            Return ""
        End If
        ' With no separator, intSep is -1 and the whole string is kept.
        Dim intSep As Integer = strName.LastIndexOfAny(New Char() {"\"c, "/"c, ":"c})
        Dim strLeaf As String = strName.Substring(intSep + 1)
        If strLeaf = "." Or strLeaf = ".." Then
            Return ""
        End If
        Return strLeaf
    End Function


End Class
