Imports LorviVio

''' <summary>
''' Shows what a program of the maker takes from LorviVio: a product's name and pages, the
''' copyright, the purchase benefits and an affiliate store link, for two languages.
''' </summary>
Module Program
    Sub Main()
        For Each code As String In {"en", "es"}
            Dim lang As String = CommLanguage.getLangName(code)
            Console.WriteLine("{0} ({1})", lang, CommLanguage.getLangCode(lang))
            Console.WriteLine("  Name:      " & CommProduct.VideoDownloadCapture.Name(lang))
            Console.WriteLine("  Home:      " & CommProduct.VideoDownloadCapture.UrlHome(lang))
            Console.WriteLine("  Store:     " & CommProduct.VideoDownloadCapture.UrlPurchase(lang))
            Console.WriteLine("  Support:   " & CommProduct.VideoDownloadCapture.UrlSupport(lang))
            Console.WriteLine("  Copyright: " & CommProduct.Copyright(lang))
            Console.WriteLine("  Benefits:")
            For Each benefit As String In CommLanguage.PurchaseBenefits.getLang(lang)
                Console.WriteLine("    - " & benefit)
            Next
            Console.WriteLine("  Affiliate: " & CommProduct.VideoDownloadCapture.UrlPurchase(lang, "1.0", "12345", "partner"))
            Console.WriteLine()
        Next
    End Sub
End Module
