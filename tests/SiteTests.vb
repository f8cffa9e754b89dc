''' <summary>
''' Drives the web site manager, opened from the browser on a copy of WebSites.xml that starts with
''' two sites. It checks that Add and Update refuse a missing field and act on the selected row, and
''' that OK writes the file; closing the form then rebuilds the site buttons on ToolStrip3.
''' </summary>
Public Class SiteTests
    Private Function OpenSites(ByVal b As Browser) As Sites
        xmlPath = CopyOf("WebSites.xml")
        b.tsbManage.PerformClick()
        Return Forms.Sites
    End Function

    <Fact>
    Public Sub SiteAddedIsSavedAndItsButtonBuiltWhenSitesCloses()
        Run(Sub()
                Dim b = Start(0, "1001")
                Dim st = OpenSites(b)
                Assert.Equal("網 站 管 理 （共 2 個）", st.Text)
                st.txtWebSite.Text = "主 頁"
                st.txtURL.Text = "http://www.homepage.example/"
                st.btnAddSite.PerformClick()
                Assert.Equal("網 站 儲 存", Answer(Sub() st.btnOK.PerformClick()))
                st.Close()
                ' The third button appears only after Close, placed in the list's order.
                Assert.Equal({"聖 詩 軟 件", "網 站 精 選", "主 頁"}, b.ToolStrip3.Items.Cast(Of ToolStripItem).Select(Function(site) site.Text))
                Assert.Contains("<URL>http://www.homepage.example/</URL>", File.ReadAllText(xmlPath))
            End Sub)
    End Sub

    <Fact>
    Public Sub SiteEditsNeedBothFieldsAndActOnTheSelectedRow()
        Run(Sub()
                Dim st = OpenSites(Start(0, "1001"))
                st.txtWebSite.Text = "主 頁"
                ' A name without a URL makes Add refuse.
                Assert.Equal("加 入 網 站", Answer(Sub() st.btnAddSite.PerformClick()))
                ' With nothing selected, the click leaves the boxes as typed.
                Raise(st.lvwWebSites, "OnClick", EventArgs.Empty)
                Assert.Equal("主 頁", st.txtWebSite.Text)
                st.lvwWebSites.Items(1).Selected = True
                Raise(st.lvwWebSites, "OnClick", EventArgs.Empty)
                Assert.Equal("http://publisher.example/ChoiceLinks/index.htm", st.txtURL.Text)
                st.txtWebSite.Text = ""
                Assert.Equal("加 入 網 站", Answer(Sub() st.btnUpdate.PerformClick()))
                st.txtWebSite.Text = "精 選"
                st.btnUpdate.PerformClick()
                Assert.Equal("精 選", st.lvwWebSites.Items(1).Text)
                ' Remove takes the selected row, row 1, and leaves the first site, listed as name
                ' then URL.
                st.btnRemoveSite.PerformClick()
                Assert.Equal({"聖 詩 軟 件 http://www.publisher.example/SingAlongWeb/index.htm"}, Rows(st.lvwWebSites))
                Assert.Equal("網 站 管 理 （共 1 個）", st.Text)
            End Sub)
    End Sub
End Class
