' Returns localized product names and web addresses for three products, chosen by a language
' identifier string. Every member is a Shared function made of a single Select Case over that
' string, so the code keeps no state, needs no instance and can be called in any order. Each
' function ends in Case Else, so any unlisted identifier, including Nothing, still gets the
' English text or the default-site address. The functions do not all accept the same identifiers:
' some take short codes and others take only full language names. One identifier can therefore get
' a localized result from one function and the default from another.
Option Strict On
Option Explicit On

Partial Public Class CommProduct

#Region "==============================免费截屏王============================"

    Partial Public Class FreeScreenCapture

        ''' <summary>
        ''' Returns the advertising title of the free capture tool. Every listed language accepts
        ''' its full name, but short codes are accepted only from Turkish onward. A caller passing
        ''' "fr" therefore gets the English title, even though UrlHome maps "fr" to the French site.
        ''' </summary>
        Public Shared Function AdsName(ByVal lang As String) As String
            Select Case lang
                Case "French"
                    Return "Capture d'écran Gratuit"
                ' Both "German" and "Deutsch" select the German title. "de" is not listed here, so
                ' it falls through to the English default.
                Case "German", "Deutsch"
                    Return "Kostenloser Screen Capture"
                Case "Italian"
                    Return "Istantanea Schermo Gratis"
                Case "Spanish"
                    Return "Captura de Pantalla Gratis"
                Case "PortugueseBrazil", "Portuguese"
                    Return "Captura de tela grátis"
                ' Unlike UrlHome, this function does not accept "hk" as an alias for
                ' ChineseSimplified, so "hk" gets the English title.
                Case "ChineseSimplified"
                    Return "免费截屏王"
                Case "ChineseTraditional"
                    Return "免费螢幕擷取王"
                Case "Dutch", "Nederlands"
                    Return "Gratis Schermopname"
                Case "Japanese"
                    Return "画面キャプチャ無料"
                ' From here down, each language also accepts a two-letter code beside its full
                ' name, and these are the same codes UrlHome uses for those languages.
                Case "Turkish", "tr"
                    Return "Ücretsiz Ekran Görüntüsü Alma"
                Case "Swedish", "se"
                    Return "Gratis Skärmdump"
                Case "Polish", "pl"
                    Return "Darmowy Program do Przechwytywania Ekranu"
                Case "Norwegian", "no"
                    Return "Gratis Skjermfangst"
                Case "Hungarian", "hu"
                    Return "Ingyenes Képlopó"
                Case "Danish", "dk"
                    Return "Gratis Skærmbillede Fangst"
                Case "Finnish", "fi"
                    Return "Ilmainen Ruutukaappaus"
                Case "Czech", "cz"
                    Return "Snímání Obrazovky Zdarma"
                Case "Greek", "gr"
                    Return "Δωρεάν Καταγραφή Οθόνης"
                ' Reached for English, for any spelling not listed above and for Nothing, so the
                ' English title is the fallback for every identifier this function does not
                ' recognize.
                Case Else
                    Return "Free Screen Capture"
            End Select
        End Function

        ''' <summary>
        ''' Returns the home page of the free tool. Every language here accepts both its full name
        ''' and a short code. This list includes every identifier AdsName accepts, plus "fr", "de",
        ''' "it", "es", "pt", "jp", "hk", "tw" and "nl".
        ''' </summary>
        Public Shared Function UrlHome(ByVal lang As String) As String
            Select Case lang
                Case "French", "fr"
                    Return "http://www.zenvitor.fr/capture-decran-gratuit"
                Case "German", "Deutsch", "de"
                    Return "http://www.zenvitor.de/kostenloser-screen-capture"
                Case "Italian", "it"
                    Return "http://www.zenvitor.it/istantanea-schermo-gratis"
                Case "Spanish", "es"
                    Return "http://www.zenvitor.es/captura-de-pantalla-gratis"
                Case "PortugueseBrazil", "Portuguese", "pt"
                    Return "http://www.zenvitor.com.br/captura-de-tela-gratis"
                Case "Japanese", "jp"
                    Return "http://www.zenvitor.jp/free-screen-capture"
                ' "hk" is the short code for ChineseSimplified, and "tw" is the code for
                ' ChineseTraditional. A code such as "zh" is not listed, so it reaches the default
                ' page instead of a Chinese one.
                Case "ChineseSimplified", "hk"
                    Return "http://www.zenvitor.hk/free-screen-capture"
                Case "ChineseTraditional", "tw"
                    Return "http://www.zenvitor.tw/free-screen-capture"
                Case "Dutch", "Nederlands", "nl"
                    Return "http://www.zenvitor.nl/gratis-schermopname"
                Case "Turkish", "tr"
                    Return "http://www.zenvitor-tr.com/ucretsiz-ekran-goruntusu-alma"
                Case "Swedish", "se"
                    Return "http://www.zenvitor.se/gratis-skarmdump"
                Case "Polish", "pl"
                    Return "http://www.zenvitor.pl/darmowy-program-do-przechwytywania-ekranu"
                Case "Norwegian", "no"
                    Return "http://www.zenvitor.no/gratis-skjermfangst"
                Case "Hungarian", "hu"
                    Return "http://www.zenvitor.hu/ingyenes-keplopo"
                Case "Danish", "dk"
                    Return "http://www.zenvitor.dk/gratis-skaermbillede-fangst"
                Case "Finnish", "fi"
                    Return "http://www.zenvitor.fi/ilmainen-kuvakaappaus"
                Case "Czech", "cz"
                    Return "http://www.zenvitor.cz/snimani-obrazovky-zdarma"
                Case "Greek", "gr"
                    Return "http://www.zenvitor.gr/free-screen-capture"
                ' Any unmatched identifier gets the default page. This includes "ja", which
                ' ScreenCapturePro.Name accepts but neither UrlHome function does.
                Case Else
                    Return "http://www.zenvitor.com/free-screen-capture"
            End Select
        End Function

    End Class

#End Region '============================59.免费截屏王============================================================

#Region "==============================命令行截图============================"

    ''' <summary>
    ''' Holds the name and home page of the paid capture tool. Unlike the other two product classes,
    ''' it is not declared Partial, so all of its members are in this block.
    ''' </summary>
    Public Class ScreenCapturePro

        ''' <summary>
        ''' Accepts exactly the same identifiers as FreeScreenCapture.UrlHome, case for case. A
        ''' language that reaches a localized free-tool page also reaches a localized page here.
        ''' </summary>
        Public Shared Function UrlHome(ByVal lang As String) As String
            Select Case lang
                Case "French", "fr"
                    Return "http://www.zenvitor.fr/capture-d-ecran-pro"
                Case "German", "Deutsch", "de"
                    Return "http://www.zenvitor.de/screen-capture-pro"
                Case "Italian", "it"
                    Return "http://www.zenvitor.it/istantanea-schermo-pro"
                Case "Spanish", "es"
                    Return "http://www.zenvitor.es/captura-de-pantalla-pro"
                Case "PortugueseBrazil", "Portuguese", "pt"
                    Return "http://www.zenvitor.com.br/captura-de-tela-pro"
                Case "Japanese", "jp"
                    Return "http://www.zenvitor.jp/screen-capture-pro"
                Case "ChineseSimplified", "hk"
                    Return "http://www.zenvitor.hk/screen-capture-pro"
                Case "ChineseTraditional", "tw"
                    Return "http://www.zenvitor.tw/screen-capture-pro"
                Case "Dutch", "Nederlands", "nl"
                    Return "http://www.zenvitor.nl/schermopname-pro"
                Case "Turkish", "tr"
                    Return "http://www.zenvitor-tr.com/ekran-goruntusu-alma-pro"
                Case "Swedish", "se"
                    Return "http://www.zenvitor.se/skarmdump-pro"
                Case "Polish", "pl"
                    Return "http://www.zenvitor.pl/screen-capture-pro"
                Case "Norwegian", "no"
                    Return "http://www.zenvitor.no/skjermfangst-pro"
                Case "Hungarian", "hu"
                    Return "http://www.zenvitor.hu/keplopo-pro"
                Case "Danish", "dk"
                    Return "http://www.zenvitor.dk/skaermbillede-fangst-pro"
                Case "Finnish", "fi"
                    Return "http://www.zenvitor.fi/ruudunkaappaus-pro"
                Case "Czech", "cz"
                    Return "http://www.zenvitor.cz/zachyceni-obrazovky-pro"
                Case "Greek", "gr"
                    Return "http://www.zenvitor.gr/screen-capture-pro"
                Case Else
                    Return "http://www.zenvitor.com/screen-capture-pro"
            End Select
        End Function

        ''' <summary>
        ''' Returns the display name of the paid tool. It accepts the same identifiers as UrlHome
        ''' plus "ja". For example, Name("ja") returns the Japanese name, while UrlHome("ja") falls
        ''' to the default page.
        ''' </summary>
        Public Shared Function Name(ByVal lang As String) As String
            Select Case lang
                Case "French", "fr"
                    Return "Zenvitor Capture d'écran Pro"
                Case "German", "Deutsch", "de"
                    Return "Zenvitor Screen Capture Pro"
                Case "Italian", "it"
                    Return "Zenvitor Istantanea Schermo Pro"
                Case "Spanish", "es"
                    Return "Captura de Pantalla Pro de Zenvitor"
                Case "PortugueseBrazil", "Portuguese", "pt"
                    Return "Captura de Tela Pro da Zenvitor"
                Case "ChineseSimplified", "hk"
                    Return "Zenvitor专业截屏王"
                Case "ChineseTraditional", "tw"
                    Return "Zenvitor專業螢幕擷取王"
                Case "Dutch", "Nederlands", "nl"
                    Return "Zenvitor Schermopname Pro"
                Case "Japanese", "jp", "ja"
                    Return "Zenvitor画面キャプチャプロ"
                Case "Turkish", "tr"
                    Return "Zenvitor Ekran Görüntüsü Alma Pro"
                Case "Swedish", "se"
                    Return "Zenvitor Skärmdump Pro"
                ' The Polish case, like the German one, returns a literal equal to the Case Else
                ' text. Editing the default string alone leaves both of these unchanged.
                Case "Polish", "pl"
                    Return "Zenvitor Screen Capture Pro"
                Case "Norwegian", "no"
                    Return "Zenvitor Skjermfangst Pro"
                Case "Hungarian", "hu"
                    Return "Zenvitor Képernyő Rögzítő Pro"
                ' Czech is listed before Danish here, in a different order from UrlHome. The order
                ' has no effect, because no identifier appears in two cases, so the first match is
                ' the only match.
                Case "Czech", "cz"
                    Return "Zenvitor Zachycení Obrazovky Pro"
                Case "Danish", "dk"
                    Return "Zenvitor Skærmbillede Fangst Pro"
                Case "Finnish", "fi"
                    Return "Zenvitor Ruudunkaappaus Pro"
                Case "Greek", "gr"
                    Return "Καταγραφή Οθόνης Pro της Zenvitor"
                Case Else
                    Return "Zenvitor Screen Capture Pro"
            End Select
        End Function

    End Class

#End Region '============================71.命令行截图============================================================

#Region "==============================Windows定时关机助手============================"

    Partial Public Class WindowsShutdownAssistant

        ''' <summary>
        ''' Returns the order page of the shutdown tool. Only full language names are accepted, so
        ''' every short code falls to the default store page. "Deutsch" does too, even though Name
        ''' accepts it. For example, UrlPurchase("de") and UrlPurchase("Deutsch") both return the
        ''' default page, while UrlPurchase("German") returns the German one.
        ''' </summary>
        Public Shared Function UrlPurchase(ByVal lang As String) As String
            Select Case lang
                Case "French"
                    Return "http://www.zenvitor.fr/store/order-windows-shutdown.html"
                Case "German"
                    Return "http://www.zenvitor.de/store/order-windows-shutdown.html"
                Case "Italian"
                    Return "http://www.zenvitor.it/store/order-windows-shutdown.html"
                Case "Spanish"
                    Return "http://www.zenvitor.es/store/order-windows-shutdown.html"
                Case "PortugueseBrazil", "Portuguese"
                    Return "http://www.zenvitor.com.br/store/order-windows-shutdown.html"
                Case "Dutch", "Nederlands"
                    Return "http://www.zenvitor.nl/store/order-windows-shutdown.html"
                Case "Japanese"
                    Return "http://www.zenvitor.jp/store/order-windows-shutdown.html"
                Case "ChineseSimplified"
                    Return "http://www.zenvitor.hk/store/order-windows-shutdown.html"
                Case "ChineseTraditional"
                    Return "http://www.zenvitor.tw/store/order-windows-shutdown.html"
                Case "Swedish"
                    Return "http://www.zenvitor.se/store/order-windows-shutdown.html"
                Case "Norwegian"
                    Return "http://www.zenvitor.no/store/order-windows-shutdown.html"
                Case "Danish"
                    Return "http://www.zenvitor.dk/store/order-windows-shutdown.html"
                Case "Finnish"
                    Return "http://www.zenvitor.fi/store/order-windows-shutdown.html"
                Case "Polish"
                    Return "http://www.zenvitor.pl/store/order-windows-shutdown.html"
                Case "Turkish"
                    Return "http://www.zenvitor-tr.com/store/order-windows-shutdown.html"
                Case "Hungarian"
                    Return "http://www.zenvitor.hu/store/order-windows-shutdown.html"
                Case "Czech"
                    Return "http://www.zenvitor.cz/store/order-windows-shutdown.html"
                Case "Greek"
                    Return "http://www.zenvitor.gr/store/order-windows-shutdown.html"
                ' Every localized case here uses the same store path as this default and differs
                ' only in host. A change to the path must be repeated in each case.
                Case Else
                    Return "http://www.zenvitor.com/store/order-windows-shutdown.html"
            End Select
        End Function

        ''' <summary>
        ''' Returns the display name of the shutdown tool. It lists fewer languages than
        ''' UrlPurchase, so Norwegian, Danish, Finnish and Polish get the English name, while
        ''' UrlPurchase still sends them to their own stores.
        ''' </summary>
        Public Shared Function Name(ByVal lang As String) As String
            Select Case lang
                ' French and German both return a literal equal to the Case Else text. Editing the
                ' default alone leaves these two cases unchanged.
                Case "French"
                    Return "Windows Shutdown Assistant"
                Case "German", "Deutsch"
                    Return "Windows Shutdown Assistant"
                Case "Italian"
                    Return "Assistente all'Arresto di Windows"
                Case "Spanish"
                    Return "Asistente de Apagado de Windows"
                Case "PortugueseBrazil", "Portuguese"
                    Return "Assistente do Desligamento do Windows"
                Case "ChineseSimplified"
                    Return "Windows定时关机助手"
                Case "ChineseTraditional"
                    Return "Windows定時關機助手"
                Case "Dutch", "Nederlands"
                    Return "Assistent voor Windows Uitschakelen"
                Case "Japanese"
                    Return "Windowsシャットダウンタイマー"
                Case "Swedish"
                    Return "Windows Avstängningsassistent"
                Case "Turkish"
                    Return "Windows Kapatma Asistanı"
                Case "Hungarian"
                    Return "Windows Leállítás Asszisztens"
                Case "Czech"
                    Return "Windows Vypnutí Asistent"
                Case "Greek"
                    Return "Βοηθός Τερματισμού Windows"
                ' Reached for English, for unlisted languages such as Norwegian or Polish, for all
                ' short codes and for Nothing.
                Case Else
                    Return "Windows Shutdown Assistant"
            End Select
        End Function

    End Class

#End Region '============================97.Windows定时关机助手============================================================

End Class
