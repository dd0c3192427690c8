Imports System.Configuration
Imports System.IO
Imports System.Reflection

Namespace Service_Order_DRATAVIO
''' <summary>
''' The program's start: reads the settings into commonUser.Common and shows the main window, a
''' button for each top-level screen.
''' </summary>
Public Class Start
    Public Shared Sub Main()
        Application.EnableVisualStyles()
        ReadSettings()
        Application.Run(New frm_main)
    End Sub

    Public Shared Sub ReadSettings()
        commonUser.Common.conn = ConfigurationManager.ConnectionStrings("ServiceCards").ConnectionString
        commonUser.Common.uID = ConfigurationManager.AppSettings("uID")
        commonUser.Common.env = ConfigurationManager.AppSettings("env")
    End Sub
End Class

''' <summary>
''' The main window. The VB screens open through their default instances, so that the dialogs
''' that write back into them reach the form on screen.
''' </summary>
Public Class frm_main
    Inherits Form

    Public Sub New()
        Text = "Service Cards"
        Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.TopDown}
        Controls.Add(buttons)
        AddScreen(buttons, "Data Entry (PRIRATEC)", Sub() PRIRATEC_EntryTest.Show())
        AddScreen(buttons, "View and QA (PRIRATEC)", Sub() ViewandQA.Show())
        AddScreen(buttons, "Assign", Sub() frm_assign_PRIRATEC.Show())
        AddScreen(buttons, "Reassign", Sub() frm_Reassign_PRIRATEC.Show())
        AddScreen(buttons, "Manual QA", Sub() frm_manualpopup.Show())
        AddScreen(buttons, "Data Entry", Sub() OpenGeneric("frm_dataentry"))
        AddScreen(buttons, "Re-Data Entry", Sub() OpenGeneric("frm_redataentry"))
        AddScreen(buttons, "QA and Verify", Sub() OpenGeneric("frm_QAnVerify"))
        ClientSize = New Size(260, buttons.Controls.Count * 36 + 10)
    End Sub

    ''' <summary>Opens a screen of the C# part (ServiceCards.Generic.dll, beside this program) by type name.</summary>
    Private Shared Sub OpenGeneric(name As String)
        Dim generic = Assembly.LoadFrom(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ServiceCards.Generic.dll"))
        DirectCast(Activator.CreateInstance(generic.GetType("Service_Order_DRATAVIO." & name)), Form).Show()
    End Sub

    Private Sub AddScreen(buttons As FlowLayoutPanel, caption As String, open As Action)
        Dim btn As New Button With {.Text = caption, .Width = 230, .Height = 30}
        AddHandler btn.Click, Sub() open()
        buttons.Controls.Add(btn)
    End Sub
End Class
End Namespace
