' Fills a modal print-options form from a page layout and the saved default printer, then exposes
' the user's choices. The caller invokes ShowDialog(PageLayout), which seeds the card count, start
' card and printer list before showing the form. Afterwards the caller reads StartCard,
' NumberOfCards and SelectedPrinter. Done and Cancel set the dialog result so the caller can tell
' the two apart.
Imports System.Drawing.Printing

Public Class PrintDialog

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Public Property StartCard() As Integer
        Get
            ' The control's text is converted implicitly to Integer, so text that is not numeric
            ' fails here at read time.
            Return txtStartCard.Text
        End Get
        Set(ByVal Value As Integer)

        End Set
    End Property

    Public Property NumberOfCards() As Integer
        Get
            Return txtNumberOfCards.Text
        End Get
        Set(ByVal Value As Integer)

        End Set
    End Property

    Public Property SelectedPrinter() As String
        Get
            Return cmbInstalledPrinters.Text
        End Get
        Set(ByVal Value As String)

        End Set
    End Property

    Public Sub ShowDialog(ByVal pageLayoutToUse As PageLayout)
        ' One full sheet is the default, e.g. 2 across by 5 down gives 10 cards.
        txtNumberOfCards.Value = pageLayoutToUse.NumberAcross * pageLayoutToUse.NumberDown
        txtStartCard.Value = 1
        ' An empty default means no printer is preselected.
        Dim defaultPrinter As String = GlobalDefinitions.TheXmlSettings.GetSetting("BRITEREX Business Card Creator", "Application Settings", "defaultprinter", "")
        cmbInstalledPrinters.Items.Clear()
        For Each strPrinter As String In PrinterSettings.InstalledPrinters
            ' The saved printer is preselected only if it is still installed; otherwise the
            ' combo's text is left as it was.
            If defaultPrinter <> "" And defaultPrinter = strPrinter Then
                cmbInstalledPrinters.Text = defaultPrinter
            End If
            cmbInstalledPrinters.Items.Add(strPrinter)
        Next
        ' Modal; the caller reads the properties after this returns.
        MyBase.ShowDialog()
    End Sub

    Private Sub cmdDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDone.Click
        ' OK marks the values as accepted.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub
End Class
