' Fetches a web page into an embedded browser, strips its markup, and tabulates how often each
' word occurs. Button1_Click fixes up the address, navigates, and pumps messages until the page
' completes or Timer1_Tick sets the shared cancelNavigation flag on timeout. The page text passes
' through StripTags into RichTextBox1. doProceed then splits it into words and, when CheckBox2 is
' ticked, skips those listed in RichTextBox2. It counts repeats in a keyed Collection and fills
' DataGridView1 in descending density order.
Imports System.Text.RegularExpressions
Public Class Form1

    ''' <summary>
    ''' The sender and e arguments are not used, and the function always returns True.
    ''' </summary>
    Public Function doProceed(ByVal sender As Object, ByVal e As EventArgs)
        Dim zodziuSk As Integer
        Dim raidziuSk As Integer
        Dim zodis As String
        zodis = ""
        Dim simboliuSk As Integer
        Dim simbolis As Char
        Dim i As Integer
        Dim j As Integer = 0
        Dim ignoruoti As Boolean
        Dim zodzioIrasas As Zodelis
        Dim sarasas As New Collection
        Dim kiekvienasZodis As String

        DataGridView1.RowCount = 0
        DataGridView1.SelectAll()
        DataGridView1.ClearSelection()
        Label4.Text = ""

        ' The pattern also matches newlines, so it removes tags that span lines, which StripTags'
        ' pattern cannot match.
        RichTextBox1.Text = Regex.Replace(RichTextBox1.Text, "<(.|\n)*?>", String.Empty)

        Dim tekstas As String
        tekstas = RichTextBox1.Text
        tekstas = tekstas.Trim
        Dim teksoIlgis As Integer
        teksoIlgis = tekstas.Length
        ' Padding lets the " word " search below match the first and last entries; the padding is
        ' trimmed off at the end.
        RichTextBox2.Text = " " & RichTextBox2.Text & " "
        Dim simboliuMasyvas() As Char
        simboliuMasyvas = tekstas.ToCharArray
        ' Letters and digits build words, and each run of other characters becomes one space, so
        ' "a, b" gives "a b".
        For Each simbolis In simboliuMasyvas
            If Char.IsLetterOrDigit(simbolis) = True Then
                zodis = zodis & simbolis
            Else
                simboliuSk = simboliuSk + 1
                If zodis.Length > 0 Then
                    If zodis.Last <> " " Then
                        zodis = zodis & " "
                    End If
                End If
            End If
        Next
        zodis = zodis.Trim
        raidziuSk = zodis.Count
        Dim zodziuMasyvas() As String
        zodziuMasyvas = zodis.Split()
        ' Splitting an empty string yields one empty element, so that case is set to zero
        ' explicitly.
        If zodis <> "" Then
            zodziuSk = zodziuMasyvas.Count
        Else
            zodziuSk = 0
        End If

        If zodziuSk > 0 Then

            For Each kiekvienasZodis In zodziuMasyvas
                If CheckBox2.Checked Then
                    ' The surrounding spaces make this a whole-word match, so "art" does not hit
                    ' "start". Skipped words still count in zodziuSk, so densities are shares of
                    ' all words.
                    i = RichTextBox2.Find(" " & kiekvienasZodis & " ")
                    If i = -1 Then
                        ignoruoti = False
                    Else
                        ignoruoti = True
                    End If
                Else
                    ignoruoti = False
                End If
                If ignoruoti = False Then
                    zodzioIrasas = New Zodelis()

                    ' Collection keys ignore case, so "The" and "the" share one entry under the
                    ' first spelling seen. For example, 3 repeats among 12 words gives a density
                    ' of 3*100/12 = 25.
                    If sarasas.Contains(kiekvienasZodis) Then
                        zodzioIrasas = sarasas(kiekvienasZodis)
                        sarasas.Remove(kiekvienasZodis)
                        zodzioIrasas.repetition = 1 + zodzioIrasas.repetition
                        zodzioIrasas.density = (zodzioIrasas.repetition * 100) / zodziuSk
                    Else
                        zodzioIrasas.zodis = kiekvienasZodis
                        zodzioIrasas.repetition = 1
                        zodzioIrasas.density = 100 / zodziuSk
                    End If
                    sarasas.Add(zodzioIrasas, kiekvienasZodis, Nothing, Nothing)
                Else
                    j = j + 1
                End If
            Next
            If sarasas.Count > 0 Then
                Dim p
                For Each p In sarasas.Cast(Of Zodelis).OrderByDescending(Function(z) z.density)
                    ' Format "P" multiplies by 100 again, so density 25 becomes 0.25 and displays
                    ' as a percentage of 25.
                    Dim row As String() = New String(2) {p.zodis, p.repetition, Format(p.density / 100, "P")}
                    DataGridView1.Rows.Add(row)
                Next
            End If

        End If

        If CheckBox2.Checked Then
            Label4.Text = "Words: " & zodziuSk & ". Stop words: " & j
        Else
            Label4.Text = "Words: " & zodziuSk
        End If
        RichTextBox2.Text = RichTextBox2.Text.Trim
        Return True
    End Function

    Public Class Zodelis
        Public zodis As String
        Public repetition As Integer
        Public density As Double
    End Class

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Label2.Visible = True
        Button1.Enabled = False
        Dim url As String = TextBox2.Text

        If String.IsNullOrEmpty(url) Then
            MsgBox("Enter url address")
            Button1.Enabled = True
            Label2.Visible = False
            Return
        End If

        If url.Equals("about:blank") Then
            Button1.Enabled = True
            Label2.Visible = False
            Return
        End If
        If Not url.StartsWith("http://") And Not url.StartsWith("https://") Then
            url = "http://" + url
        End If

        Dim isWebBrowserLoading As Boolean
        Try
            WebBrowser1.Navigate(New Uri(url))
        Catch ex As System.UriFormatException
            Button1.Enabled = True
            Label2.Visible = False
            Return
        End Try
        isWebBrowserLoading = WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
        Timer1.Enabled = True
        Timer1.Start()
        cancelNavigation = False

        ' DoEvents lets the browser load and Timer1.Tick fire during this wait; the loop ends on
        ' Complete or when the tick sets cancelNavigation.
        While isWebBrowserLoading And Not cancelNavigation
            My.Application.DoEvents()
            isWebBrowserLoading = WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
        End While

        ' Shows the address actually loaded, if any, which may differ from the one entered.
        If WebBrowser1.Url IsNot Nothing Then TextBox2.Text = WebBrowser1.Url.ToString()
        Timer1.Enabled = False
        Timer1.Stop()
        ' Timer1_Tick has already re-enabled the button and hidden the label.
        If cancelNavigation = True Then
            MsgBox("Navigation canceled")
            Return
        End If
        RichTextBox1.Text = StripTags(WebBrowser1.DocumentText)
        doProceed(sender, e)
        Button1.Enabled = True
        Label2.Visible = False

    End Sub

    Dim cancelNavigation As Boolean = False
    Function StripTags(ByVal html As String) As String

        ' Remove HTML tags.
        Dim s As String = Regex.Replace(html, "<.*?>", "")

        ' Clean up the output.
        s = s.Replace("&nbsp;", " ")
        s = s.Replace(vbCr, " ")
        s = s.Replace(vbLf, " ")
        ' One pass can leave doubles, since three spaces become two, so the loop repeats until
        ' none remain.
        While s.IndexOf("  ") >= 0
            s = s.Replace("  ", " ")
        End While

        Return s
    End Function

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        ' Interval is in milliseconds, so 30000 shows as 30 seconds.
        MsgBox(Timer1.Interval / 1000 & " seconds elapsed - navigation time out.")
        cancelNavigation = True
        WebBrowser1.Stop()
        Timer1.Stop()
        Timer1.Enabled = False
        Button1.Enabled = True
        Label2.Visible = False
    End Sub

End Class
