Imports System.Globalization
Imports System.Threading
Imports System.Windows.Forms
Imports System.ComponentModel

Module ResourceTools
    Public Sub SetLanguage(ByRef controls As System.Windows.Forms.Control.ControlCollection, ByVal languageString As String)
        ChangeLanguage(controls, GetCultureString(languageString))
    End Sub

    ' Somutlaştırmam Gereken Tüm Dillerin Dizeyi.
    Public Function GetCultureString(ByVal languageString As String) As String
        ' The match is case-sensitive, and any unknown name falls back to "en".
        If languageString = "English" Then
            Return "en"
        ElseIf languageString = "Spanish" Then
            Return "es-ES"
        ElseIf languageString = "Italian" Then
            Return "it-IT"
        Else
            Return "en"
        End If
    End Function


    ' Kontrollerin dilini değiştirir. EN - ES - IT.
    Public Sub ChangeLanguage(ByRef controls As System.Windows.Forms.Control.ControlCollection, ByVal lang As String)
        ' Only the UI culture changes here, so number and date formatting stay as they were; an
        ' invalid culture name throws.
        Dim Cultureinfo As New CultureInfo(lang)
        Thread.CurrentThread.CurrentUICulture = Cultureinfo

        ' Texts come from Form1's resources, so they are found only under that form's "Name.Text"
        ' keys.
        Dim resources As ComponentResourceManager = New ComponentResourceManager(GetType(Form1))
        ' Bir Form-Control'de bulunan tüm Kontrolleri Çevirir. (Kişisel Not: Bu metodu GroupBox'lar ile kullanamazsınız.)
        ' Controller controlleri toplayıp üzerlerindeki text özelliklerini haritalamalıdır.
        For Each c As Control In controls
            ' Only the collection's controls and their direct children are translated; deeper
            ' nested controls keep their text.
            ApplyResourceTextOnly(resources, c, Cultureinfo)
            ' Bir nesneyi kategorize etmelisiniz.

            For Each c2 As Control In c.Controls
                ' İç nesneleri kategorize etmelisiniz..
                ApplyResourceTextOnly(resources, c2, Cultureinfo)
            Next
        Next
    End Sub

    Private Sub ApplyResourceTextOnly(ByRef resources As ComponentResourceManager, ByRef c As Control, ByRef culture As CultureInfo)
        ' A missing key returns Nothing, and the current text is kept.
        Dim res As String = resources.GetString(c.Name & ".Text", culture)
        If Not IsNothing(res) Then
            c.Text = res
        End If
    End Sub

    ' Bir Form-Container'da bulunan her tür Control'e varsayılan kültürü uygular. 
    ' Manuel olarak yazılmış Kod 
    ' https://msdn.microsoft.com/en-us/library/y99d1cd3%28v=vs.90%29.aspx
    Public Sub SetDefaultCulture(ByRef controls As System.Windows.Forms.Control.ControlCollection, ByVal lang As String)
        Dim userCulture As New CultureInfo(lang)
        Thread.CurrentThread.CurrentCulture = userCulture
        Thread.CurrentThread.CurrentUICulture = userCulture

        Dim resources As ComponentResourceManager = New ComponentResourceManager(GetType(Form1))
        ' Bir Form-Control'de bulunan tüm Kontrolleri Çevirir. (Kişisel Not: Bu metodu GroupBox'lar ile kullanamazsınız.)
        ' Make controlleri toplayıp üzerlerindeki text özelliklerini haritalamalıdır.
        For Each c As Control In controls
            ' ApplyResources sets every localized property, such as size and location, not only
            ' Text.
            resources.ApplyResources(c, c.Name, userCulture)

            ' Bir nesneyi kategorize etmelisiniz.
            For Each c2 As Control In c.Controls
                ' İç nesneleri kategorize etmek lazım..
                resources.ApplyResources(c2, c2.Name, userCulture)
            Next
        Next
    End Sub
End Module
