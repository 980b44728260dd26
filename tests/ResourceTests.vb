Imports System.ComponentModel
Imports System.Resources

Public Class ResourceTests

    ' Sample string keys resolve; every remote button image exists in both sets, lies inside the
    ' skin, is not the skin's cut-out colour at (0,0) and does not overlap another button; the
    ' form, toolbar and file resources the screens read are there.
    <Fact>
    Public Sub StringAndImageKeysResolve()
        Dim res As New ResourceAccess("VirtualRemoteTool")
        Assert.Equal("COM", res.GetString("SerialComm"))
        ' Single.Parse throws on a missing or unparsable value, which fails the test before the
        ' greater-than-zero check runs.
        Assert.True(Single.Parse(res.GetString("CommonFontSize")) > 0)
        Assert.Contains("[@]", res.GetString("COMM_ERR25"))
        For Each key As String In {"CommonAppName", "MsgErrorNoConnection", "StepMsgWelcome", "REMOTE_TOOLTIP_FORM", "LOGO_WIN66"}
            ' The key is passed as the failure message, so a failing run names the empty entry.
            Assert.False(String.IsNullOrEmpty(res.GetString(key)), key)
        Next

        ' The assembly of RemoteForm is used twice: it loads both image sets, and its Location
        ' gives the folder that is searched for files.
        Dim asm = GetType(RemoteForm).Assembly
        Dim profiles = New RemoteButtonSettings().Profile
        ' Layout 0 opens the small set and layout 1 the big set, and the same index selects each
        ' button's Left and Top.
        For layout As Integer = 0 To 1
            Dim rm As New ResourceManager("VirtualRemoteTool." & If(layout = 1, "RemoteImageResBig", "RemoteImageResSml"), asm)
            Dim skin As Bitmap = CType(rm.GetObject("RemoteSkin"), Bitmap)
            Dim boxes As New List(Of Rectangle)
            For Each p In profiles
                Dim img As Bitmap = CType(rm.GetObject(p.ResNormalImage), Bitmap)
                ' Both states of a button must have the same size, so swapping normal and pushed
                ' images cannot move the button.
                Assert.Equal(img.Size, CType(rm.GetObject(p.ResPushedImage), Bitmap).Size)
                Dim box As New Rectangle(p.Left(layout), p.Top(layout), img.Width, img.Height)
                ' Example: with a skin 200 pixels wide, a button at Left 190 with width 20 ends at
                ' 210 and fails.
                Assert.True(New Rectangle(Point.Empty, skin.Size).Contains(box), p.ResNormalImage)
                ' An image filled with one colour throughout fails, because its corner and centre
                ' pixels would match.
                Assert.NotEqual(img.GetPixel(0, 0), img.GetPixel(img.Width \ 2, img.Height \ 2))
                ' Each box is compared with every earlier box, so each pair is checked once;
                ' Rectangle.IntersectsWith does not count edges that only touch.
                Assert.DoesNotContain(boxes, Function(b) b.IntersectsWith(box))
                boxes.Add(box)
            Next
            Assert.NotNull(rm.GetObject("SelUpNoActive"))
            Assert.NotNull(rm.GetObject("ConnectedAreaActive"))
        Next

        ' The Friend wrappers open their sets under the assembly's own base name.
        For Each wrapper As String In {"ToolbarImageResBig", "ToolbarImageResSml"}
            Dim t = asm.GetType("VirtualRemoteTool.My.Resources." & wrapper)
            Assert.IsType(Of Bitmap)(t.GetProperty("Power", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing))
        Next
        ' The form's designer resources are read under "control.Property" keys.
        Dim main As New ComponentResourceManager(GetType(MainControlForm))
        Assert.IsType(Of ImageListStreamer)(main.GetObject("imgCheckedIcons.ImageStream"))
        Assert.IsType(Of Icon)(main.GetObject("tsktrayNotifyIcon.Icon"))
        Assert.Equal("F12", New ResourceAccess("SettingsForm").GetString("cboOutSwKey.Items12"))

        Dim dir As String = IO.Path.GetDirectoryName(asm.Location)
        Assert.True(IO.File.Exists(IO.Path.Combine(dir, res.GetString("VER_WIN4011"))))
        For i As Integer = 1 To 6
            ' The files checked are VRT_Step1_E.png through VRT_Step6_E.png.
            Assert.True(IO.File.Exists(IO.Path.Combine(dir, "VRT_Step" & i & "_E.png")))
        Next
    End Sub

End Class
