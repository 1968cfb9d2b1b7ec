''' <summary>
''' Checks two start-up paths. With USB_LOCK_Use on, gf_USBLOCK_Create must return False, leave
''' USB_LOCK_Flag False and add exactly one entry to Messages. With it off, the main window must
''' show, get its FormTimer and carry the expected title.
''' </summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class AppTests

    <Test>
    Public Sub LicenceCheckRefusesWithoutTheKey()
        USB_LOCK_Use = True
        Messages.Clear()
        Dim created As Boolean = True
        RunClosingMessages(Sub() created = gf_USBLOCK_Create())
        ' Turned off before the asserts, so a failing assert cannot leave the lock on for later
        ' tests.
        USB_LOCK_Use = False
        Assert.That(created, [Is].False)
        Assert.That(USB_LOCK_Flag, [Is].False)
        Assert.That(Messages.Count, [Is].EqualTo(1))
    End Sub

    <Test>
    Public Sub MainWindowShowsTitleFromAssembly()
        USB_LOCK_Use = False
        Dim main As frmApp_Main = Global.CYLEVO.My.MyProject.Forms.frmApp_Main
        RunClosingMessages(Sub()
                               main.Show()
                               main.Activate()
                           End Sub)
        Assert.That(WaitFor(Function() main.FormTimer IsNot Nothing), [Is].True)
        Assert.That(main.Text, [Is].EqualTo("차량번호인식 출입관리 Ver 1.0.0.0"))
    End Sub

End Class
