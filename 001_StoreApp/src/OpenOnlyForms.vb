' StoreApp windows the menus only open (Show/ShowDialog): each is a plain form with its title.
Public Class userHandle
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' The title is set in the constructor, so it is in place before Show or ShowDialog is called,
    ''' and a caller can still change Text between New and showing the window.
    ''' </summary>
    Public Sub New()
        Me.Text = "User Handle"
    End Sub
End Class

Public Class ApproveCheck
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Like the other constructors here, this one takes no arguments and only assigns Text, so a
    ''' menu can open the window with a bare New call.
    ''' </summary>
    Public Sub New()
        Me.Text = "Check Approval"
    End Sub
End Class

Public Class Material_PO
    Inherits System.Windows.Forms.Form
    Public Sub New()
        Me.Text = "Material PO"
    End Sub
End Class

Public Class SiteToSiteTransfer
    Inherits System.Windows.Forms.Form
    Public Sub New()
        Me.Text = "Site To Site Transfer"
    End Sub
End Class

Public Class IssueRetu
    Inherits System.Windows.Forms.Form
    Public Sub New()
        Me.Text = "Issue Return"
    End Sub
End Class

Public Class PurchaseReturn
    Inherits System.Windows.Forms.Form
    Public Sub New()
        Me.Text = "Purchase Return"
    End Sub
End Class

Public Class ShortageDamage
    Inherits System.Windows.Forms.Form
    Public Sub New()
        ' The slash and the spaces around it are part of the title bar text.
        Me.Text = "Shortage / Damage"
    End Sub
End Class

Public Class IssueReportRetu
    Inherits System.Windows.Forms.Form
    Public Sub New()
        Me.Text = "Issue Return Report"
    End Sub
End Class

Public Class PurchaseReturnReport
    Inherits System.Windows.Forms.Form
    Public Sub New()
        Me.Text = "Purchase Return Report"
    End Sub
End Class

Public Class Inword_Report
    Inherits System.Windows.Forms.Form
    Public Sub New()
        Me.Text = "Inward Report"
    End Sub
End Class

Public Class Form1
    Inherits System.Windows.Forms.Form
    Public Sub New()
        ' The title is the same as the class name.
        Me.Text = "Form1"
    End Sub
End Class

Public Class LogScript
    Inherits System.Windows.Forms.Form
    Public Sub New()
        Me.Text = "Log Script"
    End Sub
End Class
