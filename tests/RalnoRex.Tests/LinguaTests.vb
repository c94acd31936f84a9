Imports System.Reflection
Imports RalnoRex

''' <summary>
''' A form's own setLanguage, run by its Load as the program opens it, after LoadLanguage read the
''' dictionary of the language Main takes from LinguaSoftware.
''' </summary>
<Collection("SqlServer")>
Public Class LinguaTests

    Private Function ApriInfo(sLingua As String) As frmInfo
        Imposta("m_Local_Dir_Launguage", IO.Path.Combine(IO.Path.GetDirectoryName(GetType(LinguaTests).Assembly.Location), "Launguage") & IO.Path.DirectorySeparatorChar)
        Imposta("m_Language_System", sLingua)
        Chiama("mdlLanguage", "LoadLanguage")
        Dim f As New frmInfo
        GetType(Form).GetMethod("OnLoad", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {EventArgs.Empty})
        Return f
    End Function

    <Fact>
    Public Sub InfoInInglese()
        Using f As frmInfo = ApriInfo("EN")
            Assert.Equal("Warning: this program is protected by copyright law and international treaties.", f.Controls.Find("lblCopyR", True)(0).Text)
            Assert.StartsWith("Software licensed to: ", f.Controls.Find("txtLicenza", True)(0).Text)
        End Using
    End Sub

    <Fact>
    Public Sub ChiaveMancanteLasciaIlTestoDelDesigner()
        Using f As frmInfo = ApriInfo("DE")
            Assert.Equal("Attenzione: il presente programma è tutelato dalle leggi sul copyright e dai trattati internazionali.", f.Controls.Find("lblCopyR", True)(0).Text)
        End Using
    End Sub
End Class
