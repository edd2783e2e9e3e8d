Public Partial Class frmOptions2

    ''' <summary>
    ''' Mirrors the editor only for right-to-left UI cultures, once InitializeComponent has created
    ''' SCS.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        If Threading.Thread.CurrentThread.CurrentUICulture.TextInfo.IsRightToLeft Then SCS.RightToLeft = RightToLeft.Yes
    End Sub

    ''' <summary>
    ''' Passes straight through to the editor; the form keeps no copy.
    ''' </summary>
    Public Property ConnectionString() As String
        Get
            Return SCS.ConnectionString
        End Get
        Set(ByVal value As String)
            SCS.ConnectionString = value
        End Set
    End Property

End Class
