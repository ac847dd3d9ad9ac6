Partial Public Class CommProduct
    ''' <summary>
    ''' The optional lang parameter means a call with no argument, or any key not listed below,
    ''' keeps the template assigned first. Keys are compared as written, so with the default Option
    ''' Compare Binary, "french" matches nothing and gets the default line.
    ''' </summary>
    Public Shared ReadOnly Property Copyright(Optional ByVal lang As String = "") As String
        Get
            ' Every template, including this default, keeps the {0} placeholder so that the
            ' String.Format call at the end can insert the year in the same place in each
            ' language.
            Dim strCopyright = "Copyright(C) {0} Zenvitor Ltd. All Rights Reserved"

            ' There is no Case Else: when no case matches, the starting template is left
            ' unchanged. The cases accept both full language names and short codes, so "French"
            ' and "fr" produce the same line.
            Select Case lang
                Case "French", "fr" '法语
                    strCopyright = "Copyright(C) {0} Zenvitor Ltd.  Tous droits réservés."
                Case "German", "Deutsch", "de" '德语
                    strCopyright = "Copyright(C) {0} Zenvitor Ltd.  Alle Rechte vorbehalten."
                Case "Italian", "it"
                    strCopyright = "Copyright(C) {0} Zenvitor Ltd.  Tutti i Diritti Riservati."
                Case "Spanish", "es"
                    strCopyright = "Copyright(C) {0} Zenvitor Ltd.  Todos los derechos reservados."
                Case "PortugueseBrazil", "Portuguese", "pt"
                    strCopyright = "Copyright(C) {0} Zenvitor Ltd.  Reservados todos direitos autorais."
                Case "ChineseSimplified", "hk"
                    strCopyright = "Copyright(C) {0} Zenvitor Ltd.  版权所有."
                Case "ChineseTraditional", "tw"
                    strCopyright = "Copyright(C) {0} Zenvitor Ltd.  版權所有."
                Case "Dutch", "Nederlands", "nl"
                    strCopyright = "Copyright(C) {0} Zenvitor Ltd.  Alle Rechten Voorbehouden."
                Case "Japanese", "jp"
                    strCopyright = "Copyright(C) {0} Zenvitor Ltd.  All rights reserved."
                Case "Swedish", "se"
                    strCopyright = "Copyright(C) {0} Zenvitor Ltd.  All rights reserved."
                Case "Norwegian", "no"
                    strCopyright = "Copyright(C) {0} Zenvitor Ltd.  Alle rettigheter reservert."
                Case "Danish", "dk"
                    strCopyright = "Copyright(C) {0} Zenvitor Ltd.  Alle rettigheder forbeholdes."
                Case "Finnish", "fi"
                    strCopyright = "Copyright(C) {0} Zenvitor Ltd.  Kaikki Oikeudet Pidätetään."
                Case "Polish", "pl"
                    strCopyright = "Copyright(C) {0} Zenvitor Ltd.  Wszystkie Prawa Zastrzeżone."
                Case "Turkish", "tr"
                    strCopyright = "Copyright(C) {0} Zenvitor Ltd.  Her hakkı saklıdır."
                Case "Hungarian", "hu"
                    strCopyright = "Copyright(C) {0} Zenvitor Ltd.  Minden jog fenntartva."
                Case "Czech", "cz"
                    strCopyright = "Copyright(C) {0} Zenvitor Ltd.  Všechna práva vyhrazena."
                Case "Greek", "gr"
                    strCopyright = "Copyright(C) {0} Zenvitor Ltd.  All rights reserved."
            End Select

            ' The year comes from the local clock each time the property is read, so the text
            ' moves to the new year without a rebuild. If a template gained a literal brace or
            ' lost {0}, String.Format would throw or drop the year.
            Return String.Format(strCopyright, Now.Year.ToString)
        End Get
    End Property

    Public Shared Function getSupportUrl(lang As String) As String
        Select Case lang
            Case "French"
                Return "http://www.zenvitor.fr/support"
            Case "German", "Deutsch"
                Return "http://www.zenvitor.de/support"
            Case "Italian"
                Return "http://www.zenvitor.it/support"
            Case "Spanish"
                Return "http://www.zenvitor.es/support"
            Case "PortugueseBrazil", "Portuguese"
                Return "http://www.zenvitor.com.br/support"
            Case "ChineseSimplified"
                Return "http://www.zenvitor.hk/support"
            Case "ChineseTraditional"
                Return "http://www.zenvitor.tw/support"
            Case "Dutch", "Nederlands"
                Return "http://www.zenvitor.nl/support"
            Case "Japanese"
                Return "http://www.zenvitor.jp/support"
            Case "Danish"
                Return "http://www.zenvitor.dk/support"
            Case "Finnish"
                Return "http://www.zenvitor.fi/support"
            Case "Hungarian"
                Return "http://www.zenvitor.hu/support"
            Case "Swedish"
                Return "http://www.zenvitor.se/support"
            Case "Turkish"
                Return "http://www.zenvitor-tr.com/support"
            Case "Polish"
                Return "http://www.zenvitor.pl/support"
            Case "Norwegian"
                Return "http://www.zenvitor.no/support"
            Case "Czech"
                Return "http://www.zenvitor.cz/support"
            Case "Greek"
                Return "http://www.zenvitor.gr/support"
            Case Else
                Return "http://www.zenvitor.com/support"
        End Select
    End Function

    ''' <summary>
    ''' The address is built from a slug: spaces become hyphens, then the name is lowercased and
    ''' trimmed. For example, "Streaming Audio Recorder" becomes "streaming-audio-recorder", and the
    ''' method appends ".xml", or "-v2.xml" when v2 is True. Replace runs before Trim, so outer
    ''' spaces are already hyphens and stay in the slug: " Foo" gives "-foo". A Nothing appName
    ''' throws NullReferenceException at Replace.
    ''' </summary>
    Public Shared Function getUpdateUrl(appName As String, Optional v2 As Boolean = False) As String
        ' Both branches use the same slug steps, so an app's v1 and v2 update files differ only in
        ' the suffix. Changing the normalization in only one branch would split them.
        If v2 Then Return "http://support.zenvitor.com/update/" & appName.Replace(" ", "-").ToLower().Trim() & "-v2.xml"
        Return "http://support.zenvitor.com/update/" & appName.Replace(" ", "-").ToLower().Trim() & ".xml"
    End Function

    ''' <summary>
    ''' This uses the same slug rule as getUpdateUrl, so "Streaming Audio Recorder" maps to
    ''' "streaming-audio-recorder.xml" under the news path. It has no v2 variant.
    ''' </summary>
    Public Shared Function getNewsUrl(appName As String) As String
        Return "http://support.zenvitor.com/news/" & appName.Replace(" ", "-").ToLower().Trim() & ".xml"
    End Function

    ''' <summary>
    ''' Product entries for the streaming audio recorder. This is the most fully localized class in
    ''' the outer class: its home and purchase pages cover every language that getSupportUrl
    ''' handles.
    ''' </summary>
    Public class StreamingAudioRecorder
        ''' <summary>
        ''' Seven language keys get a translated product name and every other key gets the English
        ''' name. ShareText uses this result, so adding a translation here also changes the share
        ''' sentence.
        ''' </summary>
        public Shared Function Name(lang As String) As String
            Select Case lang
                Case "Japanese" '日文
                    Return "ストリーミング音声録音ソフト"
                Case "ChineseSimplified"
                    Return "录音精灵"
                Case "ChineseTraditional"
                    Return "錄音精靈"
                Case "Turkish"
                    Return "Ses Kaydedici"
                Case "Hungarian"
                    Return "Streaming Hangfelvevő"
                Case "Czech"
                    Return "Záznamník Zvuku"
                Case "Greek"
                    Return "Εγγραφέας Ήχου Ροής"
                Case Else
                    Return "Streaming Audio Recorder"
            End Select
        End Function

        ''' <summary>
        ''' The home page path differs per regional site in wording and in whether it ends in
        ''' ".html", so these entries cannot be produced from one pattern. Each new language needs
        ''' its exact page written out.
        ''' </summary>
        Public Shared Function UrlHome(lang As String) As String
            Select Case lang
                Case "French"
                    Return "http://www.zenvitor.fr/streaming-audio-recorder.html"
                Case "German", "Deutsch"
                    Return "http://www.zenvitor.de/audio-aufnahme-software.html"
                Case "Italian"
                    Return "http://www.zenvitor.it/registratore-audio-in-streaming"
                Case "Spanish"
                    Return "http://www.zenvitor.es/grabador-de-audio"
                Case "PortugueseBrazil", "Portuguese"
                    Return "http://www.zenvitor.com.br/gravador-de-audio"
                Case "ChineseSimplified"
                    Return "http://www.zenvitor.hk/streaming-audio-recorder"
                Case "ChineseTraditional"
                    Return "http://www.zenvitor.tw/streaming-audio-recorder"
                Case "Dutch", "Nederlands"
                    Return "http://www.zenvitor.nl/streaming-audio-recorder"
                Case "Japanese"
                    Return "http://www.zenvitor.jp/streaming-audio-recorder"
                Case "Swedish"
                    Return "http://www.zenvitor.se/streaming-audio-recorder"
                Case "Norwegian"
                    Return "http://www.zenvitor.no/streaming-audio-recorder"
                Case "Danish"
                    Return "http://www.zenvitor.dk/streaming-audio-recorder"
                Case "Finnish"
                    Return "http://www.zenvitor.fi/streaming-audio-recorder"
                Case "Polish"
                    Return "http://www.zenvitor.pl/streaming-audio-recorder"
                Case "Turkish"
                    Return "http://www.zenvitor-tr.com/ses-kaydedici"
                Case "Hungarian"
                    Return "http://www.zenvitor.hu/streaming-hangfelvevo"
                Case "Czech"
                    Return "http://www.zenvitor.cz/zaznamnik-zvuku"
                Case "Greek"
                    Return "http://www.zenvitor.gr/streaming-audio-recorder"
                Case Else
                    Return "http://www.zenvitor.com/streaming-audio-recorder.html"
            End Select
        End Function

        ''' <summary>
        ''' Every branch follows one pattern, the regional site root plus the same store page name.
        ''' A new language can be added by copying that shape with its regional root.
        ''' </summary>
        Public Shared Function UrlPurchase(lang As String) As String
            Select Case lang
                Case "French"
                    Return "http://www.zenvitor.fr/store/order-streaming-audio-recorder.html"
                Case "German", "Deutsch"
                    Return "http://www.zenvitor.de/store/order-streaming-audio-recorder.html"
                Case "Italian"
                    Return "http://www.zenvitor.it/store/order-streaming-audio-recorder.html"
                Case "Spanish"
                    Return "http://www.zenvitor.es/store/order-streaming-audio-recorder.html"
                Case "PortugueseBrazil", "Portuguese"
                    Return "http://www.zenvitor.com.br/store/order-streaming-audio-recorder.html"
                Case "ChineseSimplified"
                    Return "http://www.zenvitor.hk/store/order-streaming-audio-recorder.html"
                Case "ChineseTraditional"
                    Return "http://www.zenvitor.tw/store/order-streaming-audio-recorder.html"
                Case "Dutch", "Nederlands"
                    Return "http://www.zenvitor.nl/store/order-streaming-audio-recorder.html"
                Case "Japanese"
                    Return "http://www.zenvitor.jp/store/order-streaming-audio-recorder.html"
                Case "Swedish"
                    Return "http://www.zenvitor.se/store/order-streaming-audio-recorder.html"
                Case "Norwegian"
                    Return "http://www.zenvitor.no/store/order-streaming-audio-recorder.html"
                Case "Danish"
                    Return "http://www.zenvitor.dk/store/order-streaming-audio-recorder.html"
                Case "Finnish"
                    Return "http://www.zenvitor.fi/store/order-streaming-audio-recorder.html"
                Case "Polish"
                    Return "http://www.zenvitor.pl/store/order-streaming-audio-recorder.html"
                Case "Turkish"
                    Return "http://www.zenvitor-tr.com/store/order-streaming-audio-recorder.html"
                Case "Hungarian"
                    Return "http://www.zenvitor.hu/store/order-streaming-audio-recorder.html"
                Case "Czech"
                    Return "http://www.zenvitor.cz/store/order-streaming-audio-recorder.html"
                Case "Greek"
                    Return "http://www.zenvitor.gr/store/order-streaming-audio-recorder.html"
                Case Else
                    Return "http://www.zenvitor.com/store/order-streaming-audio-recorder.html"
            End Select
        End Function

        ''' <summary>
        ''' The sentence stays in English while the name part follows Name's localization. For
        ''' "Greek", the English prefix is followed by the Greek product name, and for "French",
        ''' Name has no translation, so the whole string is English.
        ''' </summary>
        Public Shared Function ShareText(lang As String) As String
            Return "Listen and record radio with " & Name(lang)
        End Function
    End Class

    ''' <summary>
    ''' Each member of this class returns one fixed value for every language key, yet keeps the lang
    ''' parameter. That keeps its call shape the same as the other product classes.
    ''' </summary>
    Public class StreamingMusicRecorder
        public Shared Function Name(lang As String) As String
            Return "Streaming Music Recorder"
        End Function

        Public Shared Function UrlHome(lang As String) As String
            Return "http://www.audio-capture-home.example"
        End Function

        Public Shared Function UrlPurchase(lang As String) As String
            Return "http://www.audio-capture-home.example/order-music-recorder"
        End Function

        ''' <summary>
        ''' The wording matches StreamingAudioRecorder.ShareText, and only the appended Name
        ''' differs.
        ''' </summary>
        Public Shared Function ShareText(lang As String) As String
            Return "Listen and record radio with " & Name(lang)
        End Function
    End Class

    ''' <summary>
    ''' Like StreamingMusicRecorder, this class returns fixed values whatever the key. Its home and
    ''' purchase addresses sit on their own host, separate from the regional sites used by the other
    ''' classes.
    ''' </summary>
    Public class FreeMusicDownloader
        public Shared Function Name(lang As String) As String
            Return "Free Music Downloader"
        End Function

        Public Shared Function UrlHome(lang As String) As String
            Return "http://www.tune-fetch-home.example"
        End Function

        Public Shared Function UrlPurchase(lang As String) As String
            Return "http://www.tune-fetch-home.example/order-free-music-downloader"
        End Function

        ''' <summary>
        ''' The wording is the same radio sentence used by the two recorder classes, followed by
        ''' this class's fixed Name.
        ''' </summary>
        Public Shared Function ShareText(lang As String) As String
            Return "Listen and record radio with " & Name(lang)
        End Function
    End Class

    ''' <summary>
    ''' The name is fixed, but the home and purchase pages are localized for seven languages
    ''' (French, German, Italian, Spanish, Portuguese, Japanese, Dutch). The list is shorter than
    ''' StreamingAudioRecorder's, so a key such as "Swedish" gets the default pages here.
    ''' </summary>
    Public class YouTubeToMP3
        Public Shared Function Name(lang As String) As String
            Return "YouTube To MP3"
        End Function

        ''' <summary>
        ''' Regional page names are translated slugs, not one pattern, so each entry is written out
        ''' in full. German is matched by both "German" and "Deutsch", and Portuguese by both
        ''' "PortugueseBrazil" and "Portuguese".
        ''' </summary>
        Public Shared Function UrlHome(lang As String) As String
            Select Case lang
                Case "French"
                    Return "http://www.zenvitor.fr/convertisseur-youtube-vers-mp3.html"
                Case "German", "Deutsch"
                    Return "http://www.zenvitor.de/youtube-zu-mp3.html"
                Case "Italian"
                    Return "http://www.zenvitor.it/youtube-music-in-mp3"
                Case "Spanish"
                    Return "http://www.zenvitor.es/conversor-de-youtube-a-mp3"
                Case "PortugueseBrazil", "Portuguese"
                    Return "http://www.zenvitor.com.br/conversor-do-youtube-para-mp3"
                Case "Japanese"
                    Return "http://www.zenvitor.jp/youtube-to-mp3.html"
                Case "Dutch", "Nederlands"
                    Return "http://www.zenvitor.nl/youtube-naar-mp3"
                Case Else
                    Return "http://www.zenvitor.com/youtube-to-mp3.html"
            End Select
        End Function

        ''' <summary>
        ''' Purchase addresses follow the regional root plus the same store page name, covering the
        ''' same seven languages as UrlHome. Unlisted keys fall to the default store page.
        ''' </summary>
        Public Shared Function UrlPurchase(lang As String) As String
            Select Case lang
                Case "French"
                    Return "http://www.zenvitor.fr/store/order-youtube-to-mp3.html"
                Case "German", "Deutsch"
                    Return "http://www.zenvitor.de/store/order-youtube-to-mp3.html"
                Case "Italian"
                    Return "http://www.zenvitor.it/store/order-youtube-to-mp3.html"
                Case "Spanish"
                    Return "http://www.zenvitor.es/store/order-youtube-to-mp3.html"
                Case "PortugueseBrazil", "Portuguese"
                    Return "http://www.zenvitor.com.br/store/order-youtube-to-mp3.html"
                Case "Japanese"
                    Return "http://www.zenvitor.jp/store/order-youtube-to-mp3.html"
                Case "Dutch", "Nederlands"
                    Return "http://www.zenvitor.nl/store/order-youtube-to-mp3.html"
                Case Else
                    Return "http://www.zenvitor.com/store/order-youtube-to-mp3.html"
            End Select
        End Function

        ''' <summary>
        ''' The sentence differs from the recorder classes, and the fixed Name is appended, so the
        ''' result is the same for every language key.
        ''' </summary>
        Public Shared Function ShareText(lang As String) As String
            Return "Download MP3 files from YouTube easily with " & Name(lang)
        End Function
    End Class

    ''' <summary>
    ''' Same seven-language layout as YouTubeToMP3. The regional home branches return the same pages
    ''' as YouTubeToMP3.UrlHome, and only the Case Else home page and the purchase pages are
    ''' specific to this class.
    ''' </summary>
    Public class YouTubeMusicConverter
        Public Shared Function Name(lang As String) As String
            Return "YouTube Music Converter"
        End Function

        ''' <summary>
        ''' For the listed languages this returns the exact strings YouTubeToMP3.UrlHome returns.
        ''' Changing a regional page in one class does not change it in the other, since each holds
        ''' its own copy.
        ''' </summary>
        Public Shared Function UrlHome(lang As String) As String
            Select Case lang
                Case "French"
                    Return "http://www.zenvitor.fr/convertisseur-youtube-vers-mp3.html"
                Case "German", "Deutsch"
                    Return "http://www.zenvitor.de/youtube-zu-mp3.html"
                Case "Italian"
                    Return "http://www.zenvitor.it/youtube-music-in-mp3"
                Case "Spanish"
                    Return "http://www.zenvitor.es/conversor-de-youtube-a-mp3"
                Case "PortugueseBrazil", "Portuguese"
                    Return "http://www.zenvitor.com.br/conversor-do-youtube-para-mp3"
                Case "Japanese"
                    Return "http://www.zenvitor.jp/youtube-to-mp3.html"
                Case "Dutch", "Nederlands"
                    Return "http://www.zenvitor.nl/youtube-naar-mp3"
                ' The default home page is the one branch in this method that differs from
                ' YouTubeToMP3.UrlHome.
                Case Else
                    Return "http://www.zenvitor.com/youtube-music-converter.html"
            End Select
        End Function

        ''' <summary>
        ''' Store addresses use this class's own page name on each regional root. The language set
        ''' matches UrlHome, so a key gets either regional home and purchase pages together or the
        ''' defaults together.
        ''' </summary>
        Public Shared Function UrlPurchase(lang As String) As String
            Select Case lang
                Case "French"
                    Return "http://www.zenvitor.fr/store/order-youtube-music-converter.html"
                Case "German", "Deutsch"
                    Return "http://www.zenvitor.de/store/order-youtube-music-converter.html"
                Case "Italian"
                    Return "http://www.zenvitor.it/store/order-youtube-music-converter.html"
                Case "Spanish"
                    Return "http://www.zenvitor.es/store/order-youtube-music-converter.html"
                Case "PortugueseBrazil", "Portuguese"
                    Return "http://www.zenvitor.com.br/store/order-youtube-music-converter.html"
                Case "Japanese"
                    Return "http://www.zenvitor.jp/store/order-youtube-music-converter.html"
                Case "Dutch", "Nederlands"
                    Return "http://www.zenvitor.nl/store/order-youtube-music-converter.html"
                Case Else
                    Return "http://www.zenvitor.com/store/order-youtube-music-converter.html"
            End Select
        End Function

        ''' <summary>
        ''' This is the same sentence as YouTubeToMP3.ShareText with this class's fixed Name
        ''' appended.
        ''' </summary>
        Public Shared Function ShareText(lang As String) As String
            Return "Download MP3 files from YouTube easily with " & Name(lang)
        End Function
    End Class

    Partial Public Class VideoDownloadCapture
        ''' <summary>
        ''' Nine language keys get a translated product name and all others get the English default.
        ''' The key set differs from StreamingAudioRecorder.Name: for example, "Italian" and
        ''' "Spanish" are translated here but not there, so each product's names must be checked on
        ''' their own.
        ''' </summary>
        Public Shared Function Name(lang As String) As String
            Select Case lang
                Case "Japanese" '日文
                    Return "動画ダウンロード無双"
                Case "ChineseSimplified"
                    Return "Zenvitor视频下载王"
                Case "ChineseTraditional"
                    Return "Zenvitor影片下載王"
                Case "Turkish"
                    Return "Zenvitor Video Indirici"
                Case "Hungarian"
                    Return "Zenvitor Videó Letöltő"
                Case "Greek"
                    Return "Λήψη Καταγραφή Βίντεο της Zenvitor"
                Case "Czech"
                    Return "Zenvitor Video Stahovač"
                Case "Italian"
                    Return "Zenvitor Cattura e Scarica Video"
                Case "Spanish"
                    Return "Grabador de Videos de Zenvitor"
                Case Else
                    Return "Video Download Capture"
            End Select
        End Function
    End Class
End Class
