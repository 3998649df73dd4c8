' Stand-in for the imaging engine PosIpCtl_2010: class ClsHourGlass (a wait cursor while it lives).

Public Class ClsHourGlass
    Implements IDisposable

    ''' <summary>
    ''' Shows the wait cursor. WinForms puts the normal cursor back when the message loop runs
    ''' again, or when Dispose is called.
    ''' </summary>
    Public Sub New()
        Cursor.Current = Cursors.WaitCursor
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Cursor.Current = Cursors.Default
    End Sub
End Class
