' A picker of four picture boxes: a click on any one reports that box's Tag under the key "id"
' through ItemClicked, then raises the hide and general events with "closed", so listeners receive
' the selection before being told the picker is done.
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Management

Partial Public Class ColorSchemePickerCtl
    Inherits System.Windows.Forms.UserControl
    Implements Ievent

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    ''' <summary>
    ''' The sender is passed as Nothing to ItemClicked, so handlers must read the choice from the
    ''' "id" entry of the table and not from the sender.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Dim maps As New Hashtable
        maps.Add("id", PictureBox1.Tag)

        RaiseEvent ItemClicked(Nothing, maps)
        ' Both close events carry Me and the same "closed" text; the other three click handlers
        ' repeat this exact sequence.
        RaiseEvent eventHideToOccured(Me, "closed")
        RaiseEvent eventOccured(Me, "closed")
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        Dim maps As New Hashtable
        maps.Add("id", PictureBox2.Tag)

        RaiseEvent ItemClicked(Nothing, maps)
        RaiseEvent eventHideToOccured(Me, "closed")
        RaiseEvent eventOccured(Me, "closed")

    End Sub

    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        Dim maps As New Hashtable
        maps.Add("id", PictureBox4.Tag)

        RaiseEvent ItemClicked(Nothing, maps)
        RaiseEvent eventHideToOccured(Me, "closed")
        RaiseEvent eventOccured(Me, "closed")

    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Dim maps As New Hashtable
        maps.Add("id", PictureBox3.Tag)

        RaiseEvent ItemClicked(Nothing, maps)
        RaiseEvent eventHideToOccured(Me, "closed")
        RaiseEvent eventOccured(Me, "closed")

    End Sub
 
    ''' <summary>
    ''' These three events satisfy Ievent, so a host can wire any Ievent control the same way.
    ''' </summary>
    Public Event eventHideToOccured As Ievent.eventHideToOccuredEventHandler Implements Ievent.eventHideToOccured
    Public Event eventOccured As Ievent.eventOccuredEventHandler Implements Ievent.eventOccured
    Public Event ItemClicked As Ievent.ItemClickedEventHandler Implements Ievent.ItemClicked

End Class
