''' <summary>
''' Asks where the page number goes ("Header" or "Footer"), its numbering ("Arabic",
''' "SmallRoman", "LargeRoman", "Letters", "CapitalLetters") and the texts around it.
''' </summary>
Public Class dlgPageNumbers

    Public Sub New()
        InitializeComponent()
        cboPlacement.SelectedIndex = 1
        cboNumberType.SelectedIndex = 0
    End Sub

    Public ReadOnly Property PlacementType() As String
        Get
            Return CStr(cboPlacement.SelectedItem)
        End Get
    End Property

    Public ReadOnly Property NumberType() As String
        Get
            Return CStr(cboNumberType.SelectedItem)
        End Get
    End Property

    ''' <summary>
    ''' The text before the number, e.g. "Page".
    ''' </summary>
    Public ReadOnly Property FirstText() As String
        Get
            Return txtFirst.Text
        End Get
    End Property

    ''' <summary>
    ''' The text before the page count, e.g. "of"; only Arabic numbering shows it.
    ''' </summary>
    Public ReadOnly Property SecondText() As String
        Get
            Return txtSecond.Text
        End Get
    End Property

End Class
