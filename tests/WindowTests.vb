Imports ConnectSAP2000v21andETABSv17

''' <summary>
''' The windows as the program opens them: the launch window that the start creates, and the
''' Resources and About windows behind its Resources button.
''' </summary>
Public Class WindowTests

    <Fact>
    Public Sub LaunchWindowShowsBothPictureButtonsAndResources()
        Using launch As New LaunchForm()
            launch.Show()
            Assert.NotNull(launch.SAPtoETABSbutton.Image)
            Assert.NotNull(launch.ETABStoSAPbutton.Image)
            Assert.NotNull(launch.Icon)
            Assert.Equal("Resources", launch.ResourcesButton.Text)
        End Using
    End Sub

    ''' <summary>
    ''' The click hands back no window, so the About window is found among the application's open
    ''' forms; Single fails if none or more than one is open.
    ''' </summary>
    <Fact>
    Public Sub AboutButtonOpensAboutWindowWithItsText()
        Using resources As New ResourcesForm()
            resources.Show()
            resources.AboutShowButton.PerformClick()
            Dim about As AboutForm = Application.OpenForms.OfType(Of AboutForm)().Single()
            Assert.Equal("Connect SAP2000 and ETABS", about.NameBox.Text)
            Assert.Equal("v" & GetType(AboutForm).Assembly.GetName().Version.ToString(), about.VersionBox.Text)
            Assert.Contains("Copyright", about.ZenleLixCopyrightBox.Text)
            Assert.StartsWith("A product of:", about.ProductBox.Text)
            Assert.Contains("email:", about.ContactBox.Text)
            ' IsDisposed, not Visible, is checked afterwards, so OK must close the About window
            ' rather than only hide it.
            about.OKButton.PerformClick()
            Assert.True(about.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub OKButtonClosesResourcesWindow()
        ' There is no Using block here because the OK click is what is expected to dispose the
        ' window.
        Dim resources As New ResourcesForm()
        resources.Show()
        resources.OKButton.PerformClick()
        Assert.True(resources.IsDisposed)
    End Sub

End Class
