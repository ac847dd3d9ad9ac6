' Maps a language identifier to a localized product page address or display name for two products.
' Each lookup is a stateless shared function, so it needs no instance and no call order. Every
' function is a single Select Case over the raw string, so matching is exact; under VB's default
' Option Compare Binary, "french" would not match "French". Input that matches no case, including
' Nothing or an empty string, lands on Case Else and gets the www address or the English name. The
' functions accept different sets of identifiers, so the same input can be localized by one
' function and fall back to the default in another.
Imports System.Windows.Forms
Imports System.Web

Partial Public Class CommProduct
    Partial Public Class WindowsShutdownAssistant

        ''' <summary>
        ''' Returns the shutdown assistant's home page. It recognizes only full language names plus
        ''' the aliases "Deutsch", "Portuguese" and "Nederlands", so a short code such as "fr" falls
        ''' through to the www page.
        ''' </summary>
        Public Shared Function UrlHome(ByVal lang As String) As String
            Select Case lang
                Case "French" : Return "http://fr.vendor.example/eteindre-automatiquement-ordinateur.html"
                ' Listing several strings in one Case makes them aliases for the same result,
                ' which is how further spellings would be added.
                Case "German", "Deutsch" : Return "http://de.vendor.example/windows-shutdown-assistant.html"
                Case "Italian" : Return "http://it.vendor.example/arresto-automatico-windows"
                Case "Spanish" : Return "http://es.vendor.example/apagar-windows-automaticamente"
                ' Brazilian and generic Portuguese share the br host, because no separate
                ' Portuguese site is mapped.
                Case "PortugueseBrazil", "Portuguese" : Return "http://br.vendor.example/desligar-Windows-automaticamente"
                ' ChineseSimplified selects the hk host and ChineseTraditional selects tw; this
                ' pairing is repeated in every function below.
                Case "ChineseSimplified" : Return "http://hk.vendor.example/windows-shutdown-assistant.html"
                Case "ChineseTraditional" : Return "http://tw.vendor.example/windows-shutdown-assistant.html"
                Case "Dutch", "Nederlands" : Return "http://nl.vendor.example/windows-automatisch-uitschakelen"
                Case "Japanese" : Return "http://jp.vendor.example/windows-shutdown-assistant"
                Case "Swedish" : Return "http://se.vendor.example/windows-avstangningsassistent"
                Case "Norwegian" : Return "http://no.vendor.example/windows-shutdown-assistant"
                Case "Danish" : Return "http://dk.vendor.example/windows-shutdown-assistant"
                Case "Finnish" : Return "http://fi.vendor.example/windows-shutdown-assistant"
                Case "Polish" : Return "http://pl.vendor.example/windows-shutdown-assistant"
                Case "Turkish" : Return "http://tr.vendor.example/windows-kapatma-asistani"
                Case "Hungarian" : Return "http://hu.vendor.example/windows-leallitas-asszisztens"
                Case "Czech" : Return "http://cz.vendor.example/windows-vypnuti-asistent"
                Case "Greek" : Return "http://gr.vendor.example/windows-shutdown-assistant"
                ' An unmatched identifier, such as "Korean", returns this page instead of raising
                ' an error, so callers always receive a usable address.
                Case Else : Return "http://www.vendor.example/windows-shutdown-assistant.html"
            End Select
        End Function
    End Class

    ''' <summary>
    ''' Groups the phone manager's lookups. Unlike the shutdown assistant, its Name and UrlHome also
    ''' accept short codes.
    ''' </summary>
    Public Class ZenvitorPhoneManager

        ''' <summary>
        ''' Returns the store page, whose path is the same on every host; only the subdomain varies.
        ''' It recognizes full names only, and German matches "German" alone, so
        ''' UrlPurchase("Deutsch") returns the www store while UrlHome("Deutsch") returns the de
        ''' page.
        ''' </summary>
        Public Shared Function UrlPurchase(ByVal lang As String) As String
            Select Case lang
                Case "French" : Return "http://fr.vendor.example/store/phone-manager.html"
                Case "German" : Return "http://de.vendor.example/store/phone-manager.html"
                Case "Italian" : Return "http://it.vendor.example/store/phone-manager.html"
                Case "Spanish" : Return "http://es.vendor.example/store/phone-manager.html"
                Case "PortugueseBrazil", "Portuguese" : Return "http://br.vendor.example/store/phone-manager.html"
                Case "Dutch", "Nederlands" : Return "http://nl.vendor.example/store/phone-manager.html"
                Case "Japanese" : Return "http://jp.vendor.example/store/phone-manager.html"
                Case "ChineseSimplified" : Return "http://hk.vendor.example/store/phone-manager.html"
                Case "ChineseTraditional" : Return "http://tw.vendor.example/store/phone-manager.html"
                Case "Swedish" : Return "http://se.vendor.example/store/phone-manager.html"
                Case "Norwegian" : Return "http://no.vendor.example/store/phone-manager.html"
                Case "Danish" : Return "http://dk.vendor.example/store/phone-manager.html"
                Case "Finnish" : Return "http://fi.vendor.example/store/phone-manager.html"
                Case "Polish" : Return "http://pl.vendor.example/store/phone-manager.html"
                Case "Turkish" : Return "http://tr.vendor.example/store/phone-manager.html"
                Case "Hungarian" : Return "http://hu.vendor.example/store/phone-manager.html"
                Case "Czech" : Return "http://cz.vendor.example/store/phone-manager.html"
                Case "Greek" : Return "http://gr.vendor.example/store/phone-manager.html"
                Case Else : Return "http://www.vendor.example/store/phone-manager.html"
            End Select
        End Function

        ''' <summary>
        ''' Returns the localized product name. Each Case also accepts a short code equal to the
        ''' subdomain label in the matching URL, such as "hk", "jp", "cz", "dk", "gr" or "se", so
        ''' Name("jp") and UrlHome("jp") both resolve to Japanese.
        ''' </summary>
        Public Shared Function Name(ByVal lang As String) As String
            Select Case lang
                Case "French", "fr" : Return "Zenvitor Gestionnaire de Smartphone"
                Case "German", "Deutsch", "de" : Return "Zenvitor Smartphone Manager"
                Case "Italian", "it" : Return "Gestore Cellulari di Zenvitor"
                Case "Spanish", "es" : Return "Gestor de Móviles Zenvitor"
                Case "PortugueseBrazil", "Portuguese", "pt" : Return "Gerenciador de Smartphone da Zenvitor"
                Case "ChineseSimplified", "hk" : Return "Zenvitor手机助手"
                Case "ChineseTraditional", "tw" : Return "Zenvitor手機助手"
                ' Dutch, Swedish, Norwegian, Finnish and Polish return the same text as Case Else,
                ' so removing these Cases would not change the output for their identifiers.
                Case "Dutch", "Nederlands", "nl" : Return "Zenvitor Phone Manager"
                Case "Japanese", "jp" : Return "Zenvitorスマホマネージャー"
                Case "Swedish", "se" : Return "Zenvitor Phone Manager"
                Case "Turkish", "tr" : Return "Zenvitor Telefon Yöneticisi"
                Case "Hungarian", "hu" : Return "Zenvitor Telefon Kezelő"
                Case "Czech", "cz" : Return "Zenvitor Správce Telefonu"
                Case "Norwegian", "no" : Return "Zenvitor Phone Manager"
                Case "Finnish", "fi" : Return "Zenvitor Phone Manager"
                Case "Danish", "dk" : Return "Zenvitor Mobiltelefon Manager"
                Case "Polish", "pl" : Return "Zenvitor Phone Manager"
                Case "Greek", "gr" : Return "Zenvitor Διαχειριστής Τηλεφώνου"
                Case Else : Return "Zenvitor Phone Manager"
            End Select
        End Function

        ''' <summary>
        ''' Returns the phone manager's home page. It accepts exactly the same identifiers as Name,
        ''' so for any input both functions either localize together or fall back together. Only the
        ''' page slug differs between languages, for example gestore-cellulari for Italian.
        ''' </summary>
        Public Shared Function UrlHome(ByVal lang As String) As String
            Select Case lang
                Case "French", "fr" : Return "http://fr.vendor.example/gestionnaire-smartphone"
                Case "German", "Deutsch", "de" : Return "http://de.vendor.example/smartphone-manager"
                Case "Italian", "it" : Return "http://it.vendor.example/gestore-cellulari"
                Case "Spanish", "es" : Return "http://es.vendor.example/gestor-archivos-movil"
                Case "PortugueseBrazil", "Portuguese", "pt" : Return "http://br.vendor.example/gerenciador-smartphone"
                ' The short codes are host labels rather than ISO language codes: "hk" selects
                ' ChineseSimplified, and "pt" above yields the br page.
                Case "ChineseSimplified", "hk" : Return "http://hk.vendor.example/phone-manager"
                Case "ChineseTraditional", "tw" : Return "http://tw.vendor.example/phone-manager"
                Case "Dutch", "Nederlands", "nl" : Return "http://nl.vendor.example/phone-manager"
                Case "Japanese", "jp" : Return "http://jp.vendor.example/smartphone-manager"
                Case "Swedish", "se" : Return "http://se.vendor.example/phone-manager"
                Case "Norwegian", "no" : Return "http://no.vendor.example/phone-manager"
                Case "Danish", "dk" : Return "http://dk.vendor.example/mobiltelefon-manager"
                Case "Finnish", "fi" : Return "http://fi.vendor.example/phone-manager"
                Case "Polish", "pl" : Return "http://pl.vendor.example/phone-manager"
                Case "Turkish", "tr" : Return "http://tr.vendor.example/telefon-yoneticisi"
                Case "Hungarian", "hu" : Return "http://hu.vendor.example/telefon-kezelo"
                Case "Czech", "cz" : Return "http://cz.vendor.example/spravce-telefonu"
                Case "Greek", "gr" : Return "http://gr.vendor.example/phone-manager"
                ' Any identifier not listed, including "Deutsch" variants in other casing, ends
                ' here with the international page.
                Case Else : Return "http://www.vendor.example/phone-manager"
            End Select
        End Function
    End Class

End Class
