''' <summary>
''' Scans a web page for image addresses and loads remote images. web_image_Check_Sub2 asks the user
''' to confirm, then starts get_HETML_only on a background thread. While the worker runs, it polls
''' from the UI thread, copies the shared adding_url progress text into a label and pumps messages.
''' The worker downloads the page, re-downloads it when a meta charset other than utf-8 is declared,
''' then takes src values from img tags, resolves relative ones against the page URI and appends
''' them to File_Folder_Files_Ary. The module fields carry the busy flag, the result and the
''' progress text between the two threads, and NetImageGet_Sub reuses the same WebClient to fetch
''' single images.
''' </summary>
Module modWebImage

    ''' <summary>
    ''' While True, a second call to web_image_Check_Sub2 returns at once, so only one scan runs at
    ''' a time.
    ''' </summary>
    Public URL_Checking_Flg As Boolean = False
    ''' <summary>
    ''' Written by the worker thread and read by the UI thread only after the worker has finished or
    ''' been waited out.
    ''' </summary>
    Private web_ret As Boolean = False
    Private adding_url As String = ""
    Public web_url_add_list_no As Byte = 0
    ''' <summary>
    ''' Created lazily by whichever method needs it first, then kept and shared by the page scan and
    ''' the image fetch.
    ''' </summary>
    Public wc_WebClient As System.Net.WebClient = Nothing

    ''' <summary>
    ''' Runs get_HETML_only on a worker thread and polls every 500 ms for up to 60 s. A worker still
    ''' running after that is waited for and reported as a failure.
    ''' </summary>
    Public Sub web_image_Check_Sub2(ByVal selected_URL_str As String, ByRef lbl As Label)
        If URL_Checking_Flg Then Exit Sub
        If MessageBox.Show(selected_URL_str & Environment.NewLine & "のサイト内の画像を検索します。" & Environment.NewLine & "しばらくお待ちください", "検索開始", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly) = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
        ' Set before DoEvents so that clicks processed during the wait cannot start a second scan.
        URL_Checking_Flg = True
        Application.DoEvents()
        ' Failure is the default; only a worker that gets past the download turns this True.
        web_ret = False
        Try
            Dim th As New System.Threading.Thread(AddressOf get_HETML_only)
            ' A background thread does not keep the process alive if the form closes mid-scan.
            th.IsBackground = True
            ' The URL is passed as the thread's start argument and arrives as get_HETML_only's
            ' parameter.
            th.Start(selected_URL_str)

            System.Threading.Thread.Sleep(10)

            'ストップウォッチ作成
            Dim sw As New Stopwatch()

            'ストップウォッチスタート
            sw.Start()

            '完了するか60秒たつまで待つ
            Do While th.IsAlive AndAlso sw.ElapsedMilliseconds < 60000

                ' Each pass sleeps 500 ms, so the loop gives up after roughly 120 passes; DoEvents
                ' keeps the form responsive and the label shows the worker's latest progress text.
                System.Threading.Thread.Sleep(500)
                lbl.Text = adding_url
                Application.DoEvents()
            Loop

            sw.Stop()
            sw = Nothing

            ' The worker is not aborted after 60 s; it is still waited for, and the result counts
            ' as failure even if the worker then succeeds.
            If th.IsAlive Then
                Do While th.IsAlive
                    System.Threading.Thread.Sleep(500)
                    Application.DoEvents()
                Loop
                web_ret = False
            End If

            th = Nothing
        Catch ex As Exception
        End Try
        ' The idle hint is restored whatever the outcome.
        lbl.Text = "※画像ファイル・フォルダ・URLを、この画面にＤ＆Ｄしても、処理開始できます。"

        If web_ret Then
            ' A successful scan shows its completion dialog only when web_url_add_list_no is
            ' nonzero; otherwise it ends silently.
            If web_url_add_list_no <> 0 Then
                MessageBox.Show(selected_URL_str & Environment.NewLine & "のサイト内の検索を終了しました。", "検索開始", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
            End If
        Else
            MessageBox.Show(selected_URL_str & Environment.NewLine & "のサイト内の検索に失敗しました。", "検索失敗", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly)
        End If
        ' Cleared last, after the result dialog closes, so the next scan can begin.
        URL_Checking_Flg = False
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. Only a failed URL parse or first download leaves web_ret False,
    ''' because charset and tag parsing have their own handlers; setting Folder_search_Stop_Flg
    ''' makes it return early without setting web_ret.
    ''' </summary>
    Public Sub get_HETML_only(selected_URL_str As String)
        Try
            ' A malformed or relative URL throws here, and the outer handler reports failure.
            Dim target_URL As Uri = New Uri(selected_URL_str)

            Dim webHTMLContent As String = String.Empty

            adding_url = "HTMLの読み取り中。"

            ' Adds TLS 1.1 and 1.2 to the protocols already enabled; the setting is process-wide.
            Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls11 Or Net.SecurityProtocolType.Tls12 Or Net.ServicePointManager.SecurityProtocol

            If wc_WebClient Is Nothing Then
                wc_WebClient = New System.Net.WebClient
            End If

            ' The first download always decodes as UTF-8, and the charset is read from that text.
            wc_WebClient.Encoding = System.Text.Encoding.UTF8
            webHTMLContent = wc_WebClient.DownloadString(target_URL.ToString)

            If Folder_search_Stop_Flg Then Exit Sub

            Try
                adding_url = "文字コード検出中。"
                Dim charset As String = "utf-8"


                ' Splitting on "<" makes each piece begin with a tag name. For example, 'meta
                ' charset="iso-8859-1">' yields "iso-8859-1" from get_tag_contain.
                Dim temp_content() As String = webHTMLContent.Split("<")
                For Each One_content_str As String In temp_content
                    If One_content_str.ToLower.StartsWith("meta") Then
                        ' A meta tag without a charset sets charset to "", and the search
                        ' continues. If no later tag supplies one, the empty name fails in
                        ' GetEncoding and the UTF-8 text is kept.
                        charset = get_tag_contain("charset=", One_content_str)
                        If charset <> "" Then
                            Exit For
                        End If
                    End If

                    If Folder_search_Stop_Flg Then Exit Sub
                Next

                Try
                    ' The comparison is exact after lowering, so a name such as "utf8" still
                    ' triggers a second download.
                    charset = charset.ToLower
                    If charset <> "utf-8" Then
                        Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls11 Or Net.SecurityProtocolType.Tls12 Or Net.ServicePointManager.SecurityProtocol

                        If wc_WebClient Is Nothing Then
                            wc_WebClient = New System.Net.WebClient
                        End If

                        ' An unknown charset name makes GetEncoding throw; ex2 swallows this, and
                        ' the first UTF-8 text stays in use.
                        wc_WebClient.Encoding = System.Text.Encoding.GetEncoding(charset)
                        webHTMLContent = wc_WebClient.DownloadString(target_URL.ToString)
                    End If

                    If Folder_search_Stop_Flg Then Exit Sub
                Catch ex2 As Exception
                End Try

                ' The split runs again on the text, which may have been re-decoded.
                Dim each_line() As String = webHTMLContent.Split("<")
                For Each one_line As String In each_line
                    If one_line.ToLower.StartsWith("img") Then
                        ' get_tag_contain finds the key regardless of case; the upper-case form
                        ' is still rewritten first.
                        one_line = one_line.Replace("SRC=", "src=")
                        ' For example, 'img src="a/b.png" alt=x>' reduces to "a/b.png".
                        one_line = get_tag_contain("src=", one_line)
                        If one_line <> "" Then
                            Dim target_img_str As String = one_line
                            adding_url = target_img_str & "を追加中。"
                            ' A value not starting with http: or https: is resolved against the
                            ' page, so ".../dir/page.html" plus "a/b.png" gives ".../dir/a/b.png".
                            ' A value that cannot be resolved throws and ends the parsing, but
                            ' web_ret still becomes True.
                            If web_image_check(target_img_str) = False Then
                                Dim target_img_uri = New Uri(target_URL, target_img_str)
                                target_img_str = target_img_uri.AbsoluteUri
                            End If

                            ' Addresses are appended without a duplicate check.
                            File_Folder_Files_Ary.Add(target_img_str)
                        End If
                    End If

                    If Folder_search_Stop_Flg Then Exit Sub
                Next

            Catch ex As Exception
            End Try
            web_ret = True
        Catch ex As Exception
            web_ret = False
        End Try
    End Sub

    ''' <summary>
    ''' Returns the value after key in a tag fragment, cut at the first "&gt;". A quoted value runs
    ''' to its closing quote, and an unquoted value runs to the first space. Returns "" when there
    ''' is no "&gt;" or no key.
    ''' </summary>
    Private Function get_tag_contain(charset_str As String, fff As String) As String
        If fff.ToLower.Contains(">") = False Then Return ""
        fff = fff.Substring(0, fff.IndexOf(">"))
        ' This check lowers only the fragment, so key must be passed in lower case; the IndexOf
        ' below ignores case.
        If fff.ToLower.Contains(charset_str) = False Then Return ""
        fff = fff.Substring(fff.IndexOf(charset_str, StringComparison.OrdinalIgnoreCase) + charset_str.Length)
        If fff.StartsWith(Convert.ToChar(34)) Then
            fff = fff.Substring(1)
            Return fff.Substring(0, fff.IndexOf(Convert.ToChar(34))).Trim
        End If
        If fff.StartsWith(Convert.ToChar(39)) Then
            fff = fff.Substring(1)
            Return fff.Substring(0, fff.IndexOf(Convert.ToChar(39))).Trim
        End If
        ' For example, 'charset=utf-8 /' becomes "utf-8".
        If fff.Contains(" ") Then
            fff = fff.Split(" ")(0)
        End If
        ' Removes stray quotes left on an unquoted value, such as 'src=a.png"'.
        fff = fff.Replace(Convert.ToChar(39), "")
        Return fff.Replace(Convert.ToChar(34), "").Trim
    End Function

    Public Sub Get_InternetShortcut_URL(ByVal InternetShortcut_FileName As String, ByRef lbl As Label)
        ' Reads the URL key from the [InternetShortcut] section of a .url file; a missing key
        ' gives "", which fails the Uri parse and reports a failed scan.
        Dim selected_URL_str As String = GetIni("InternetShortcut", "URL", "", InternetShortcut_FileName)
        web_image_Check_Sub2(selected_URL_str, lbl)
    End Sub

    Public Function web_image_check(ByVal url As String) As Boolean
        ' The prefix test is case-sensitive.
        Return url.StartsWith("http:") OrElse url.StartsWith("https:")
    End Function


    ''' <summary>
    ''' Returns the downloaded image, or a placeholder bitmap with Image_Load_Err_Flg set True. The
    ''' flag is only ever set here, never cleared, so callers must reset it themselves.
    ''' </summary>
    Public Function NetImageGet_Sub(ByVal get_img_url As String, ByRef Image_Load_Err_Flg As Boolean) As System.Drawing.Bitmap
        Try
            Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls11 Or Net.SecurityProtocolType.Tls12 Or Net.ServicePointManager.SecurityProtocol

            If wc_WebClient Is Nothing Then
                wc_WebClient = New System.Net.WebClient
            End If

            Using targetStream = wc_WebClient.OpenRead(get_img_url)
                ' Only the extension selects the WebP path. Nothing from the decoder is returned
                ' as is, without setting the error flag.
                If get_img_url.ToLower.EndsWith(".webp") Then
                    Return modWebP.Webp_Convert_Decode(Nothing, targetStream)
                End If

                Return System.Drawing.Bitmap.FromStream(targetStream)
            End Using
        Catch ex As Exception
        End Try

        Try
            Image_Load_Err_Flg = True
            ' BlankImage_Flg = 1 selects the plain background resource instead of the
            ' unreadable-file marker.
            If BlankImage_Flg <> 1 Then
                Return My.Resources.読み込めなかったファイル標識
            Else
                Return My.Resources.下地データ
            End If
        Catch ex As Exception
            ' A blank 300x300 bitmap is the last fallback if resource loading throws.
            Return New Bitmap(300, 300)
        End Try
    End Function

    Public Function URL_String_Check(ByVal URL As String) As Boolean
        Try
            Dim url1 As Uri = New Uri(URL)
            ' Relative strings throw in the constructor, so they return False rather than reaching
            ' this line.
            Return url1.IsAbsoluteUri
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Returns the HTTP status as a number, or 404 when no response arrived, or 999 when building
    ''' the request throws (for example a URL that is not HTTP, whose request cannot become an
    ''' HttpWebRequest).
    ''' </summary>
    Public Function GetStatusCode(ByVal clipping_Page_URL As String) As Integer
        Dim retNum As Integer
        Try
            Dim req As System.Net.HttpWebRequest = System.Net.WebRequest.Create(clipping_Page_URL)
            Dim res As System.Net.HttpWebResponse = Nothing
            Dim status As System.Net.HttpStatusCode = Net.HttpStatusCode.NotFound

            ' A timeout after 10 s raises a WebException without a response and so yields 404.
            req.Timeout = 10000

            Try
                'HTTPレスポンスヘッダーとHTTPメッセージ本体を取得
                res = req.GetResponse()
                'レスポンスのヘッダーにあるステータスコードを出力
                status = res.StatusCode
            Catch ex As System.Net.WebException
                ' Error statuses such as 403 or 500 arrive as a WebException that carries the
                ' response.
                res = ex.Response

                If Not res Is Nothing Then
                    'WebExceptionのResponseプロパティからステータスコードを取得
                    status = res.StatusCode
                Else
                    status = Net.HttpStatusCode.NotFound
                End If
            Finally
                If Not res Is Nothing Then
                    ' Closing in Finally releases the connection on success and on error alike.
                    res.Close()
                End If
            End Try

            ' The enum converts to its number, e.g. OK gives 200.
            retNum = status
        Catch ex As Exception
            retNum = 999
        End Try
        Return retNum
    End Function
End Module
