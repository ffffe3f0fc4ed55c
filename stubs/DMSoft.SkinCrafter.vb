' Stand-in for DMSoft.SkinCrafter, the skin renderer the form is built with, which cannot be had
' here. It only keeps what it is given: it draws nothing and treats no licence key as valid.
Namespace DMSoft

    Public Class SkinCrafter

        Public Property Company As String
        Public Property Email As String
        Public Property InitializeDecoration As Boolean
        Public Property LicenKey As String
        Public Property RegName As String
        Public Property SkinFile As String

        Public Shared Sub Init()
        End Sub

        Public Sub InitLicenKeys(ByVal regName As String, ByVal company As String, ByVal email As String, ByVal licenKey As String)
            Me.RegName = regName
            Me.Company = company
            Me.Email = email
            Me.LicenKey = licenKey
        End Sub

        Public Sub InitDecoration(ByVal initialize As Boolean)
            InitializeDecoration = initialize
        End Sub

        Public Function LoadSkinFromFile(ByVal fileName As String) As Boolean
            SkinFile = fileName
            Return System.IO.File.Exists(fileName)
        End Function

        ' No skin is drawn: the form keeps its plain look.
        Public Sub ApplySkin()
        End Sub

    End Class

End Namespace
