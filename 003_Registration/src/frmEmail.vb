' Runs an activation window that offers two ways to unlock the full program: online key retrieval,
' or a text file the user sends to request a key by hand. The online route downloads an order XML
' named after frmReg's product ID into the shared data folder and extracts a key from it. It
' checks that key with RegistrationClass against the product code read from a local Access
' database and the install drive letter, then writes a pass file and starts the full executable.
' The offline route reads inputs from the page in WebBrowser1, validates them with the helper
' functions, and writes them to a text file under the data folder. Closing the form by any route
' shows frmReg again.
Imports System.IO
Imports clsRegistration
Imports System.Globalization
Imports System.Data.OleDb
Imports System.Xml

Public Class frmEmail

    Function App_Path() As String
        ' Install folder with a trailing backslash, so callers append relative paths directly
        ' without adding a separator.
        Return My.Application.Info.DirectoryPath & "\"
    End Function

    Private Function App_path1()
        ' Per-machine data folder under CommonApplicationData that holds the downloaded XML, the
        ' database and the User text file; it has no trailing separator, so every caller adds "\"
        ' itself.
        Return System.Environment.GetFolderPath(System.Environment.SpecialFolder.CommonApplicationData) & "\CalsaTo.com\ITESetup\N10-008(Networkplus)"
    End Function

    Function writefile(ByVal filename As String, ByVal contents As String)
        Dim sw As System.IO.StreamWriter
        Dim fileexists As Boolean = False
        ' Passing False as the append flag overwrites any existing file; Encoding.Default writes
        ' in the system ANSI code page, and the returned 0 carries no status.
        sw = New System.IO.StreamWriter(filename, fileexists, System.Text.Encoding.Default)
        sw.Write(contents)
        sw.Write(vbNewLine)
        sw.Close()
        Return 0
    End Function

    ' Counts the number of times a character iCharacter appears in sText
    Function CountChars(ByVal sText As String, ByVal iCharacter As String) As Long
        ' Walks the text one 1-based character at a time; empty text yields 0, and a
        ' multi-character iCharacter never equals a single character, so it also yields 0.
        ' Example: "AAB" with "A" gives 2.
        Dim sChar As String
        Dim Temp As Integer
        Dim CharCount As Integer

        Temp = 0
        For CharCount = 1 To Len(sText)
            sChar = Mid$(sText, CharCount, 1)
            If sChar = iCharacter Then
                Temp = Temp + 1
            End If
        Next
        CountChars = Temp
    End Function

    'This function retreives the prodcut ID from the databse
    Public Function GetPID() As String
        ' Keeps only the last row's value, so with several matching rows the last one read wins
        ' and with none the result is an empty string.
        Dim pid As String = ""
        Dim p1 As String = ""
        Dim p2 As String = ""
        Dim Con As OleDbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & App_path1() & "\ProductInfo.mdb;Persist Security Info=True;Jet OLEDB:Database Password=YOUR_DB_PASSWORD")
        Con.Open()
        Dim s As String = "Select Product_Code from CodeInfo where product_Name ='Network+'"
        Dim cmd As OleDbCommand = New OleDbCommand(s, Con)
        Dim read As OleDbDataReader = cmd.ExecuteReader
        While read.Read
            pid = read.Item(0)
        End While
        Con.Close()
        Return Trim(pid)

    End Function

    'This function validates the string to check the corect oder reference number
    Public Function ValidateString(ByVal strString As String) As Boolean
        ' Allowed set is ASCII letters, digits, underscore and hyphen; InStr returns 0 for a
        ' character outside it. Example: "AB-12" passes, "AB 12" fails on the space. An empty
        ' string returns True, so callers must test for emptiness first.
        Dim strValidie As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789_-"
        Dim strOneChar As String
        Dim intCount As Integer
        For intCount = 1 To Len(strString)
            strOneChar = Mid(strString, intCount, 1)
            If InStr(strValidie, strOneChar) = 0 Then
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' The Like pattern matches when any character falls outside digits, letters, period, @,
    ''' underscore and hyphen, so True means every character is in that set. An empty string has
    ''' nothing to match and returns True.
    ''' </summary>
    Function IsAlphaNum(ByVal sString As String) As Boolean
        ' Checks if string contains only letters and numbers

        'Allowable characters = 0123456789 
        '                      A-Za-z.@_-

    'Needs `Option Compare Binary` to match on character values 

    If sString Like "*[!0-9A-Za-z.@_-" & "]*" Then
        ' The string does not contain only alphanumeric chars, 
        ' and is thus classified as invalid. 
        Return False
    Else
        ' The input string is valid. 
        Return True
    End If
End Function

Function IsValidEmail(ByVal Email As String) As Boolean
    Dim myAt As Integer
    Dim myLastAt As Integer
    Dim mySpace As Integer
    Dim myDot As Integer
    Dim myErr As Boolean
    Dim myBadChars As Integer
    Dim myDoubleDot As Integer
    Dim myAtDot As Integer
    Dim myDotAt As Integer

    If IsAlphaNum(Email) Then

        IsValidEmail = True

        'Get the first occurance of a space 
        mySpace = InStr(1, Email, " ", vbTextCompare)

        'Get the last occurance of an @ 
        myLastAt = InStrRev(Email, "@", -1, vbTextCompare)

        'Get the first occurance of an @ 
        myAt = InStr(1, Email, "@", vbTextCompare)

        'Does the string contain the following? 
        myAtDot = InStr(1, Email, "@.", vbTextCompare)
        ' The dot search starts at myAt + 2, so at least one character must sit between the @ and
        ' the next period; "a@.b" is already caught by the "@." test.
        myDotAt = InStr(1, Email, ".@", vbTextCompare)

        'Get the first occurance of a period after the @ 
        myDot = InStr(myAt + 2, Email, ".", vbTextCompare)

        'How many invalid characters are in the string? 
        myBadChars = InStr(myAt + 2, Email, "..", vbTextCompare)

        ' myLastAt <> myAt rejects more than one @. A trailing period is rejected separately
        ' because the dot search would still find it.
        If myAtDot > 0 Or myDotAt > 0 Or myLastAt <> myAt Or mySpace > 0 Or myAt = 0 Or myDot = 0 Or myBadChars > 0 Or Strings.Right(Email, 1) = "." Then
            IsValidEmail = False
        End If
    Else
        'Return false if not alphanumeric
        Return False
    End If

End Function
    ''' <summary>
    ''' FormClosing also shows frmReg, so the registration form is shown on this path as well.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        frmReg.Show()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Key text pulled from the XML may contain spaces; Replace with Nothing as the replacement
    ''' drops every one.
    ''' </summary>
    Private Function RemoveAllSpaces(ByVal InputString As String) As String
        Dim strResult As String
        ' replace all occurrences of " "
        strResult = Replace(InputString, " ", Nothing)
        Return strResult
    End Function
    ''' <summary>
    ''' frmReg.GetProdID names both the remote file and its local copy. GetIsNetworkAvailable only
    ''' reports that some interface is up, so a failed download is handled separately by GetFile
    ''' returning False.
    ''' </summary>
    Private Sub cmdActFullVer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdActFullVer.Click
        Dim PID As String = frmReg.GetProdID
        Dim str As String
        Dim path As String = App_path1() & "\" & PID & ".xml"

        str = "https://www.dalnofen.com/KeysNew/" + PID + ".xml"

        Dim vStr As String
        If (System.Net.NetworkInformation.NetworkInterface.GetIsNetworkAvailable() = True) Then
            If frmReg.GetFile(str, path) = True Then
                Dim requestXMLDoc As XmlDocument = New XmlDocument

                Dim vAkey As String = ""

                requestXMLDoc.Load(path)
                ' The key is the text of the third child (index 2) of each /Order element. With a
                ' single root element this is one value, so the XML must have at least three
                ' children under Order.
                Dim xmlnodelist_Request As XmlNodeList = requestXMLDoc.SelectNodes("/Order")
                Dim xmlnode_Request As XmlNode
                For Each xmlnode_Request In xmlnodelist_Request

                    vAkey = xmlnode_Request.ChildNodes.Item(2).InnerText

                Next
                ' call function to remove spaces and get key
                vStr = RemoveAllSpaces(vAkey)

                ' The download is deleted as soon as the key is read and before validation, so
                ' every attempt fetches it again.
                Kill(path)

                ' Validating Key here
                Dim RegObj As RegistrationClass
                RegObj = New RegistrationClass

                Dim ProdID As String
                Dim CurPath As String
                Dim xPath As String
                Dim DriveCH As String
                Dim vFlag As Boolean

                ' The product code for validation comes from the local database, not from frmReg.
                ' DriveCH is the first character of the install path, for example "C" from
                ' "C:\Program Files\...", which ties the key check to the install drive.
                ProdID = GetPID()
                CurPath = My.Application.Info.DirectoryPath
                xPath = App_path1() & "\NetworkplusExamsim"
                DriveCH = CurPath.Substring(0, 1)

                vFlag = RegObj.IsKeyValid(vStr, ProdID, DriveCH)


                If vFlag Then
                    MsgBox("Launching the full version", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Launch Full Version")

                    Dim RegObj1 As RegistrationClass
                    RegObj1 = New RegistrationClass

                    Dim ProdID1 As String
                    Dim CurPath1 As String
                    Dim xPath1 As String
                    Dim DriveCH1 As String
                    Dim vFlag1 As Boolean


                    ProdID1 = GetPID()
                    CurPath1 = My.Application.Info.DirectoryPath
                    xPath1 = App_path1() & "\NetworkplusExamsim"
                    DriveCH1 = CurPath.Substring(0, 1)

                    ' The pass file goes into a subfolder of the data folder and is written before
                    ' the full program is started.
                    vFlag1 = RegObj1.WritePassFile(ProdID, xPath1, DriveCH1)

                    If vFlag Then

                        Me.Hide()
                        ' The full executable is started from a subfolder of the install folder
                        ' through frmReg.ShellandWait. The registration form's fields are reset
                        ' only after that call returns.
                        frmReg.ShellandWait(App_Path() & "NetworkplusExamsim\" & "networkplus-Examsim-User.exe")

                        ' Returns frmReg to demo mode with its key boxes cleared and the purchase
                        ' and activation controls disabled before it is shown again.
                        frmReg.txtProduct.Text = ""
                        frmReg.TextBox1.Text = ""
                        frmReg.TextBox2.Text = ""
                        frmReg.TextBox3.Text = ""
                        frmReg.TextBox4.Text = ""

                        frmReg.optDemo.Checked = True
                        frmReg.cmdNext.Text = "Next"

                        frmReg.cmdActivate.Enabled = False

                        frmReg.optPurchase.Enabled = False
                        frmReg.SelRegInfo.Enabled = False
                        frmReg.lblActKey.Enabled = False
                        frmReg.lblProduct.Enabled = False
                        frmReg.TextBox1.Enabled = False
                        frmReg.TextBox2.Enabled = False
                        frmReg.TextBox3.Enabled = False
                        frmReg.TextBox4.Enabled = False


                        frmReg.Show()
                        Me.Close()

                    Else
                        MsgBox("Activation Key Error.You can use 'Print To File' option for manual activation", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Activation key Error")
                    End If
                End If

            Else
                MsgBox("Please request for the activation key first using above form", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Activation Key Not Requested")
            End If
        Else
            MsgBox("Please check your internet connection.You can use 'Print To File' option for manual activation", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "No Internet Connection")
        End If

    End Sub


    ''' <summary>
    ''' Builds the manual-request file from the three inputs on the page loaded in WebBrowser1.
    ''' </summary>
    Private Sub cmdPrintToFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintToFile.Click
        Dim ordrid As String
        Dim prdtid As String
        Dim email As String
        Dim p1 As String
        Dim p2 As String
        Dim doc2 As HtmlDocument
        ' If the browser's current address equals the fixed submission page, only a message is
        ' shown; on any other page the inputs are read by id.
        doc2 = WebBrowser1.Document


        'The code will activate only after the form filling
        If Trim(doc2.Url.ToString) = Trim("https://www.dalnofen.com/submit3.php") Then


            MsgBox("Please go to Online activation form and then use this option", MsgBoxStyle.Exclamation, "Fill the Form")
        Else

            Dim ele As HtmlElement

            ' The page must contain elements with the ids Orderid, productid and email, because
            ' GetAttribute is called directly on each result.
            ele = WebBrowser1.Document.GetElementById("Orderid")
            ordrid = ele.GetAttribute("Value")
            ele = WebBrowser1.Document.GetElementById("productid")
            prdtid = ele.GetAttribute("Value")
            ele = WebBrowser1.Document.GetElementById("email")
            email = ele.GetAttribute("value")

            ' Checks run in a fixed order and stop at the first failure: order number present,
            ' different from the product ID, at most 30 characters after trimming, allowed
            ' characters only, not all one character; then e-mail present, 8 to 60 characters
            ' trimmed, and well formed.
            If ordrid = "" Then
                MsgBox("Please enter the Order Reference Number", MsgBoxStyle.Exclamation, "Enter Order Reference Number")
            Else
                If prdtid = ordrid Then
                    MsgBox("Product id and Order Reference Number cannot be same", MsgBoxStyle.Exclamation, "Invalid Order Reference Number")

                Else
                    If (Len(Trim(ordrid))) > 30 Then
                        MsgBox("Order Reference Number cannot be grater than 30 digits", MsgBoxStyle.Exclamation, "Invalid Order Reference Number")
                    Else
                        If Not ValidateString(ordrid) Then
                            MsgBox("Please check the Order Reference Number", MsgBoxStyle.Exclamation, "Invalid Order Reference Number")
                        Else
                            Dim kk As Integer
                            Dim p As Integer
                            Dim ctr As String
                            ' Example: "AAAA" gives kk 4, ctr "A" and p 4, so it is rejected,
                            ' while "AAB" gives p 2 against kk 3 and passes. ValidateString has
                            ' already rejected spaces, so the trimmed and untrimmed lengths agree
                            ' here.
                            kk = Len(Trim(ordrid))
                            ctr = Mid(ordrid, 1, 1)
                            p = CountChars(ordrid, ctr)
                            If kk = p Then
                                MsgBox("All characters in Order Reference Number cannot be same", MsgBoxStyle.Exclamation, "Invalid order Reference Number")

                            Else
                                If email = "" Then
                                    MsgBox("Please Enter the Email", MsgBoxStyle.Exclamation, "Enter Email id")

                                Else
                                    If (Len(Trim(email))) < 8 Then
                                        MsgBox("Email cannot be less than 8 characters", MsgBoxStyle.Exclamation, "Invalid Email id")
                                    Else
                                        If (Len(Trim(email))) > 60 Then
                                            MsgBox("Email cannot be greater than 60 characters", MsgBoxStyle.Exclamation, "Invalid Email id")
                                        Else
                                            If Not IsValidEmail(email) Then
                                                MsgBox("Please check the email id", MsgBoxStyle.Exclamation, "Invalid Email id")

                                            Else


                                                Dim p3 As String
                                                Dim p4 As String
                                                ' Country and Lang both take the current culture's
                                                ' DisplayName, for example "English (United
                                                ' States)", so the two lines carry the same text.
                                                Dim curCulture As CultureInfo = CultureInfo.CurrentCulture
                                                Dim Country As String = curCulture.DisplayName
                                                Dim Lang As String = curCulture.DisplayName

                                                p1 = "Please copy and paste the information below in to the e-mail body.Please mention the Subject of the mail as Request for Activation Key For Network+ Exam Simulator"

                                                p2 = "and send the e-mail to cs@dalnofen.com"
                                                p3 = "You will receive activation key in your e-mail id within 24 hours."

                                                p4 = App_path1() & "\User\ProductCode.txt"
                                                ' writefile overwrites any earlier request, and the
                                                ' User subfolder must already exist because
                                                ' StreamWriter does not create directories.
                                                writefile(App_path1() & "\User\ProductCode.txt", p1 & vbNewLine & p2 & vbNewLine & p3 & vbNewLine & vbNewLine & "E-mail ID:" & email & vbNewLine & "Order Reference Number:" & ordrid & vbNewLine & "Product ID:" & prdtid & vbNewLine & "Country: " & Country & vbNewLine & "Locale Language: " & Lang & vbNewLine & "File Path: " & p4)

                                                Dim mzg As DialogResult

                                                ' MsgBox returns a MsgBoxResult that is stored in a
                                                ' DialogResult variable; the Yes values of both
                                                ' enums are 6, so the comparison below still matches
                                                ' Yes.
                                                mzg = MsgBox("Details written to file " & vbNewLine & App_path1() & "\User\ProductCode.txt" & vbNewLine & "Do you want to open file to view?", MsgBoxStyle.YesNo, "Print To File")
                                                If mzg = MsgBoxResult.Yes Then
                                                    Dim myFile As String
                                                    myFile = App_path1() & "\User\ProductCode.txt"
                                                    Dim text1 As String
                                                    text1 = "notepad " + myFile
                                                    ' Shell returns the started process ID; any nonzero
                                                    ' ID converts to True.
                                                    Dim mySuccess As Boolean = Shell(text1, AppWinStyle.NormalFocus)
                                                Else
                                                End If



                                            End If
                                        End If
                                    End If
                                End If

                            End If


                        End If
                    End If
                End If

            End If




        End If

    End Sub
    ''' <summary>
    ''' Runs on every close, including cmdExit and a successful launch, so the registration form
    ''' always reappears behind this one.
    ''' </summary>
    Private Sub frmEmail_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        frmReg.Show()
    End Sub

    Private Sub frmEmail_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Passing the address to explorer.exe opens the activation help page in the default
        ' browser.
        Shell("explorer.exe https://www.calsato.com/activation-procedure.html#AUTOMATIC%20ACTIVATION")

    End Sub
End Class
