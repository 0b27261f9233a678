Imports System.IO


Module Module1

    ''' <summary>
    ''' Results are handed back through these shared fields, so read them right after the call that
    ''' sets them.
    ''' </summary>
    Public ReturnPos As Integer
    Public ReturnFile As String

    ''' <summary>
    ''' Sets ReturnPos to the 1-based position of the last slash, or 0 when there is none. Type "F"
    ''' looks for this machine's directory separator and any other Type looks for a forward slash.
    ''' </summary>
    Public Sub FindLastSlash(ByVal InputString As String, ByVal Type As String)


        Dim SearchChar As String
        Dim SlashChar As String ' Holds the variable operator for slash
        Dim Count As Integer
        Dim Length As Integer

        SlashChar = ""

        ReturnPos = 0

        ' Takes URL and return file Name only
        ' This info is passed to other SUBs through variable ReturnFile

        If Type = "F" Then SlashChar = Path.DirectorySeparatorChar Else SlashChar = "/"
        Length = Len(InputString)
        For Count = 1 To Length
            SearchChar = Mid(InputString, Count, 1)
            If SearchChar = SlashChar Then
                ReturnPos = Count
            End If
        Next Count


    End Sub

    Public Sub FindFileName(ByVal InLink As String)

        ' Passes string containg URL

        FindLastSlash(InLink, "U")
        ReturnFile = Microsoft.VisualBasic.Right(InLink, Len(InLink) - ReturnPos)
        ' Returns name of file via ReturnFile

    End Sub

    Public Sub StripAnchors()

        ' Standalone routine to extract and clean the IMG names contained in the
        ' page. We extract these by  creating a pseudo String array that can be
        ' cleaned and manipulated as a ListBox.

        On Error Resume Next

        Dim EndPos As Integer
        Dim OutString As String
        Dim OldPos As Integer
        Dim NewPos As Integer
        Dim TempString As String

        TempString = ""
        ' Create a String based on the source code of the screen
        TempString = CT.frmMain.Box1.Text
        OldPos = 1
        NewPos = 1

        CT.frmMain.AnchorList.Items.Clear()

        ' Use routine to extract HREF names, which are stored in AnchorList
        While NewPos <> 0
            ' Once no further tag is found, or a tag has no closing ">", NewPos becomes 0 and the
            ' calls that follow fail and are skipped. One more entry is still added before the loop ends.
            NewPos = InStr(OldPos, TempString, "<a")
            EndPos = InStr(NewPos, TempString, ">")
            If EndPos = 0 Then NewPos = 0

            ' Create partial external file variable
            OutString = Mid(TempString, NewPos, EndPos - (NewPos + 1))

            ' Create real External File Name to send over
            OutString = Microsoft.VisualBasic.Right(OutString, Len(OutString) - 9)

            ' Example: <a href="pics/x.jpg"> gives "pics/x.jpg". The length stops before the
            ' closing quote, and the 9 dropped characters are <a href=" so only that exact
            ' spelling yields a clean target.
            CT.frmMain.AnchorList.Items.Add(OutString)
            OldPos = EndPos

        End While

        ' Drops the extra entry added by the pass that found no tag.
        CT.frmMain.AnchorList.Items.Remove(CT.frmMain.AnchorList.Items.Item(CT.frmMain.AnchorList.Items.Count - 1))

        ' Extract String again, this time for <A> anchor type (thanks to IE 5)

        OldPos = 1
        NewPos = 1

        While NewPos <> 0
            NewPos = InStr(OldPos, TempString, "<A")
            EndPos = InStr(NewPos, TempString, ">")
            If EndPos = 0 Then NewPos = 0

            ' Create partial external file variable
            OutString = Mid(TempString, NewPos, EndPos - (NewPos + 1))

            ' Create real External File Name to send over
            OutString = Microsoft.VisualBasic.Right(OutString, Len(OutString) - 9)


            CT.frmMain.AnchorList.Items.Add(OutString)
            OldPos = EndPos

        End While

        CT.frmMain.AnchorList.Items.Remove(CT.frmMain.AnchorList.Items.Item(CT.frmMain.AnchorList.Items.Count - 1))

    End Sub


    Public Sub NormalizeURL()

        ' This SUB modifies the contents of the source anchor list
        ' through a series of rules that return a usabe URL for eash entry.

        ' This is accomplished by reading and interpreting HTML syntax rules. 
        ' This routine was written specifically for Internet Explorer


        ' ---Declare Variables
        Dim TempURL As String
        Dim TempScreen As String
        Dim i As Integer
        Dim OutString As String
        Dim TestNum As String
        Dim TempCommand As String
        Dim DotType As String

        ' ---Get current screen name
        TempURL = CT.frmMain.txtURL.Text

        ' Generate base name for Normalized File Name

        TestNum = InStr(InStr(TempURL, "://") + 3, TempURL, "/") ' First slash after HTTP:// or HTTPS://

        If TestNum <> "0" Then
            TempURL = Microsoft.VisualBasic.Left(TempURL, TestNum - 1)
        End If

        ' Now we have cleaned filename we can use to compare with anchor links

        TempScreen = CT.frmMain.txtURL.Text
        ' A query string is no part of the page's folder.
        If InStr(TempScreen, "?") > 0 Then TempScreen = Microsoft.VisualBasic.Left(TempScreen, InStr(TempScreen, "?") - 1)

        ' Here we check for current page and strip it to root as we won't use it
        ' in the file compare.

        Dim CheckString As String

        CheckString = Microsoft.VisualBasic.Right(TempScreen, 4)
        FindLastSlash(TempScreen, "U") ' Pass the first page URL to routine

        ' A name with a dot after the last slash past the site root is a page name too.
        If LCase(CheckString) = ".htm" Or LCase(CheckString) = "html" Or LCase(CheckString) = ".asp" Or _
        LCase(CheckString) = ".cfm" Or (ReturnPos > Len(TempURL) And InStr(ReturnPos, TempScreen, ".") > 0) Then

            ' We have an html filename instead of a directory or domain name

            TempScreen = Microsoft.VisualBasic.Left(TempScreen, ReturnPos)


        End If


        ' ---Use this loop to uniquely modify each line of the anchor list


        For i = 0 To CT.frmMain.AnchorList.Items.Count - 1
            ' Capture each record
            TempCommand = CT.frmMain.AnchorList.Items(i)
            If Left(TempCommand, 2) = ".." Then
                ' If directory found - insert the base path
                TempCommand = Microsoft.VisualBasic.Right(TempCommand, Len(TempCommand) - 2)
                TempCommand = TempURL & TempCommand
                CT.frmMain.AnchorList.Items(i) = TempCommand
            ElseIf Left(TempCommand, 1) = "/" Then
                ' A link from the site root also takes the base path
                CT.frmMain.AnchorList.Items(i) = TempURL & TempCommand
            End If
        Next


        For i = 0 To CT.frmMain.AnchorList.Items.Count - 1
            ' Below is new to handle portal URLs
            TestNum = UCase(Microsoft.VisualBasic.Left(CT.frmMain.AnchorList.Items(i), 7))
            TempCommand = CT.frmMain.AnchorList.Items(i)
            DotType = "Y"
            If TestNum <> "HTTP://" And UCase(Microsoft.VisualBasic.Left(TempCommand, 8)) <> "HTTPS://" Then
                While DotType <> "N"
                    OutString = Left(TempCommand, 1)
                    If OutString = "." Then
                        TempCommand = Microsoft.VisualBasic.Right(TempCommand, Len(TempCommand) - 1)
                    Else : If OutString = "/" Then
                            TempCommand = Microsoft.VisualBasic.Right(TempCommand, Len(TempCommand) - 1)
                        Else : DotType = "N"
                        End If
                    End If
                End While

                If Right(TempScreen, 1) = "/" Then
                    TempCommand = TempScreen & TempCommand
                Else : TempCommand = TempScreen & "/" & TempCommand
                End If

                ' ImageList is not cleared here, so each run appends to earlier results.
                CT.frmMain.ImageList.Items.Add(TempCommand)

                ' This Else statement is to include "portal" style URL's
            Else : CT.frmMain.ImageList.Items.Add(CT.frmMain.AnchorList.Items.Item(i))
            End If

        Next


        ' AnchorList is emptied, so StripAnchors must run again before each NormalizeURL.
        CT.frmMain.AnchorList.Items.Clear()


    End Sub


End Module
