' Mono's Windows Forms crashes when two tests make controls on two threads at once.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class CGroupBoxTests

    Private Shared Sub DoubleClickOn(ByVal c As Control)
        ' OnDoubleClick is protected, so reflection calls it directly to simulate a user
        ' double-click without a window or message loop.
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub DoubleClickOnToggleFoldsAndUnfoldsAndRaisesStateChanged()
        Dim box As New CGroupBox
        box.IngeklaptHoogte = 20
        Dim states As New List(Of Boolean)
        AddHandler box.StateChanged, Sub(s, e) states.Add(e.IsIngeklapt)
        ' The fold toggle is the child keyed "lblStatus"; the test expects its text to be "+"
        ' while folded and "-" while open.
        Dim toggle As Control = box.Controls("lblStatus")

        DoubleClickOn(toggle)
        Assert.Equal(20, box.Height)
        Assert.Equal("+", toggle.Text)
        Assert.Equal(New Boolean() {True}, states)

        ' No height was ever set, so unfolding returns to the default 100.
        DoubleClickOn(toggle)
        Assert.Equal(100, box.Height)
        Assert.Equal("-", toggle.Text)
        Assert.Equal(New Boolean() {True, False}, states)
    End Sub

    <Fact>
    Public Sub InklappenFromCodeMovesHeightWithoutStateChanged()
        Dim box As New CGroupBox
        box.IngeklaptHoogte = 20
        Dim raised As Integer = 0
        AddHandler box.StateChanged, Sub(s, e) raised += 1

        ' Setting Inklappen from code must move the height but never raise StateChanged; only the
        ' double-click path raises it.
        box.Inklappen = True
        Assert.Equal(20, box.Height)
        box.Inklappen = False
        Assert.Equal(100, box.Height)
        Assert.Equal(0, raised)
    End Sub

    <Fact>
    Public Sub HeightRulesWhileOpenAndWhileFolded()
        Dim box As New CGroupBox
        box.IngeklaptHoogte = 20
        Dim btn As New Button With {.Top = 70, .Height = 20, .Anchor = AnchorStyles.Bottom}
        box.Controls.Add(btn)
        Dim resized As Integer = 0
        AddHandler box.Resize, Sub(s, e) resized += 1

        ' Growing by 50 must record 150 as VolledigeHoogte, move the bottom-anchored button from
        ' 70 to 120, and raise Resize once.
        box.Height = 150
        Assert.Equal(150, box.VolledigeHoogte)
        Assert.Equal(120, btn.Top)
        Assert.Equal(1, resized)
        box.Inklappen = True
        ' While folded, 60 is expected to come back as the folded height 20, but 10 is kept as is.
        box.Height = 60
        Assert.Equal(20, box.Height)
        box.Height = 10
        Assert.Equal(10, box.Height)
        ' Unfolding restores the 150 saved before folding.
        box.Inklappen = False
        Assert.Equal(150, box.Height)
    End Sub

    <Fact>
    Public Sub ItemsListsEachAddedControlOnceAndTBoxComesToFront()
        Dim box As New CGroupBox
        Dim tbox As New TextBox With {.Name = "TBox"}
        box.Controls.Add(tbox)
        box.Controls.Add(New Button With {.Name = "btn"})

        Dim names As New List(Of String)
        For Each c As Control In box.Items
            names.Add(c.Name)
        Next
        ' Items must yield the two built-in labels first, then added controls in insertion order.
        Assert.Equal(New String() {"lblText", "lblStatus", "TBox", "btn"}, names)
        Assert.Equal(0, box.Controls.GetChildIndex(tbox))
    End Sub

    <Fact>
    Public Sub PaintDrawsGrayBorderWithWhiteLineBesideIt()
        Dim box As New CGroupBox
        Using bmp As New Bitmap(box.Width, box.Height)
            box.DrawToBitmap(bmp, New Rectangle(0, 0, box.Width, box.Height))
            ' Row 50 lies mid-height of the default 100; column 0 is the gray border, column 1
            ' white.
            Assert.Equal(Color.Gray.ToArgb(), bmp.GetPixel(0, 50).ToArgb())
            Assert.Equal(Color.White.ToArgb(), bmp.GetPixel(1, 50).ToArgb())
        End Using
    End Sub
End Class
