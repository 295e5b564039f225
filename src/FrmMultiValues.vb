' Keeps fourteen combo boxes, cbval0 through cbval13, on one shared selection position, and shows
' the focused box's value in a title label. Each SelectedIndexChanged handler copies its box's
' SelectedIndex into the form-level index field and then calls func. func writes that index back
' into all fourteen boxes in a fixed order. Because func changes boxes itself, it re-enters those
' same handlers, which store the same index and call func again. The GotFocus handlers are
' separate from this and only rewrite LblTitle1 (cbval0 to cbval6) or LblTitle (cbval7 to
' cbval13). Every handler swallows exceptions with an empty Catch.
Imports System.IO 'for isfiles 11.1.2007
Imports System.ComponentModel
Imports System.Math
Imports InTheHand

Public Class FrmMultiValues

    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Shared by all SelectedIndexChanged handlers and func; it holds the latest SelectedIndex as
    ''' text, for example "2", or "-1" when a box has no selection, and is turned back into an
    ''' Integer when func assigns it to SelectedIndex.
    ''' </summary>
    Dim index As String
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Like every SelectedIndexChanged handler here, this runs both for a user pick and for each
    ''' change func makes, so index always holds the value just set before func is entered again.
    ''' </summary>
    Private Sub cbval7_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbval7.SelectedIndexChanged
        Try
            index = cbval7.SelectedIndex.ToString
            func()
        Catch
        End Try
    End Sub

    Private Sub cbval0_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbval0.SelectedIndexChanged
        Try
            index = cbval0.SelectedIndex.ToString

            func()
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Trace: picking item 3 in cbval5 sets index to "3". func then sets cbval0 to 3, whose handler
    ''' stores "3" and calls func again, which moves on to cbval1, and so on. A box set to the index
    ''' it already holds raises no change event, so the nested calls stop once all fourteen boxes
    ''' read 3.
    ''' </summary>
    Sub func()
        Try
            ' Order matters: if a box has too few items for the index, that assignment throws and
            ' the Catch ends func. That box and every box after it in this list keep their old
            ' selection, while the earlier ones have already moved. An index of "-1" clears the
            ' selection in each box.
            cbval0.SelectedIndex = index
            cbval1.SelectedIndex = index
            cbval2.SelectedIndex = index
            cbval3.SelectedIndex = index
            cbval4.SelectedIndex = index
            cbval5.SelectedIndex = index
            cbval6.SelectedIndex = index
            cbval7.SelectedIndex = index
            cbval8.SelectedIndex = index
            cbval9.SelectedIndex = index
            cbval10.SelectedIndex = index
            cbval11.SelectedIndex = index
            cbval12.SelectedIndex = index
            cbval13.SelectedIndex = index
        Catch
        End Try
    End Sub

    Private Sub cbval1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbval1.SelectedIndexChanged
        Try
            index = cbval1.SelectedIndex.ToString

            func()
        Catch
        End Try
    End Sub

    Private Sub cbval12_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbval12.SelectedIndexChanged
        Try
            index = cbval12.SelectedIndex.ToString

            func()
        Catch
        End Try
    End Sub

    Private Sub cbval13_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbval13.SelectedIndexChanged
        Try
            index = cbval13.SelectedIndex.ToString

            func()
        Catch
        End Try
    End Sub

    Private Sub cbval2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbval2.SelectedIndexChanged
        Try

            index = cbval2.SelectedIndex.ToString

            func()
        Catch
        End Try
    End Sub

    Private Sub cbval3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbval3.SelectedIndexChanged
        Try
            index = cbval3.SelectedIndex.ToString

            func()
        Catch
        End Try
    End Sub

    Private Sub cbval4_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbval4.SelectedIndexChanged
        Try
            index = cbval4.SelectedIndex.ToString

            func()
        Catch
        End Try
    End Sub

    Private Sub cbval5_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbval5.SelectedIndexChanged
        Try
            index = cbval5.SelectedIndex.ToString
            func()
        Catch
        End Try
    End Sub

    Private Sub cbval6_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbval6.SelectedIndexChanged
        Try
            index = cbval6.SelectedIndex.ToString
            func()
        Catch
        End Try
    End Sub

    Private Sub cbval8_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbval8.SelectedIndexChanged
        Try
            index = cbval8.SelectedIndex.ToString

            func()
        Catch
        End Try
    End Sub

    Private Sub cbval9_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbval9.SelectedIndexChanged
        Try


            index = cbval9.SelectedIndex.ToString
            func()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' When the box gets focus with non-empty text, the title label becomes the caption beside the
    ''' box, an equals sign and the box's text, so caption "A" and text "5" give "A = 5". With empty
    ''' text the label keeps whatever it showed before.
    ''' </summary>
    Private Sub cbval0_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbval0.GotFocus
        Try
            If Len(cbval0.Text) > 0 Then
                LblTitle1.Text = lblValues1.Text & " = " & cbval0.Text
                cbval0.Focus()


            End If


        Catch
        End Try
    End Sub

    Private Sub cbval1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbval1.GotFocus
        Try
            If Len(cbval1.Text) > 0 Then
                LblTitle1.Text = lblValues2.Text & " = " & cbval1.Text
                cbval1.Focus()

            End If


        Catch
        End Try
    End Sub

    Private Sub cbval2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbval2.GotFocus
        Try
            If Len(cbval2.Text) > 0 Then
                LblTitle1.Text = lblValues3.Text & " = " & cbval2.Text
                cbval2.Focus()

            End If


        Catch
        End Try
    End Sub

    Private Sub cbval3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbval3.GotFocus
        Try
            If Len(cbval3.Text) > 0 Then
                LblTitle1.Text = lblValues4.Text & " = " & cbval3.Text
                cbval3.Focus()

            End If


        Catch
        End Try
    End Sub

    Private Sub cbval4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbval4.GotFocus
        Try
            If Len(cbval4.Text) > 0 Then
                LblTitle1.Text = lblValues5.Text & " = " & cbval4.Text
                cbval4.Focus()

            End If


        Catch
        End Try
    End Sub

    Private Sub cbval5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbval5.GotFocus
        Try
            If Len(cbval5.Text) > 0 Then
                LblTitle1.Text = lblValues6.Text & " = " & cbval5.Text
                cbval5.Focus()

            End If


        Catch
        End Try
    End Sub

    Private Sub cbval6_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbval6.GotFocus
        Try
            If Len(cbval6.Text) > 0 Then
                LblTitle1.Text = lblValues7.Text & " = " & cbval6.Text
                cbval6.Focus()

            End If


        Catch
        End Try
    End Sub

    ''' <summary>
    ''' From cbval7 onward the handlers write to LblTitle instead of LblTitle1, so the first seven
    ''' boxes and the last seven each update their own title label.
    ''' </summary>
    Private Sub cbval7_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbval7.GotFocus
        Try
            If Len(cbval7.Text) > 0 Then
                LblTitle.Text = lblValues8.Text & " = " & cbval7.Text
                cbval7.Focus()

            End If


        Catch
        End Try
    End Sub

    Private Sub cbval8_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbval8.GotFocus
        Try
            If Len(cbval8.Text) > 0 Then
                LblTitle.Text = lblValues9.Text & " = " & cbval8.Text
                cbval8.Focus()

            End If


        Catch
        End Try
    End Sub

    Private Sub cbval9_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbval9.GotFocus
        Try
            If Len(cbval9.Text) > 0 Then
                LblTitle.Text = lblValues10.Text & " = " & cbval9.Text
                cbval9.Focus()

            End If


        Catch
        End Try
    End Sub


    ''' <summary>
    ''' The inner Try adds no behaviour of its own, because func already catches its own exceptions
    ''' and anything else is swallowed by either block.
    ''' </summary>
    Private Sub cbval10_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbval10.SelectedIndexChanged
        Try

            Try
                index = cbval10.SelectedIndex.ToString

                func()
            Catch
            End Try
        Catch
        End Try
    End Sub

    Private Sub cbval11_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbval11.SelectedIndexChanged
        Try
            index = cbval11.SelectedIndex.ToString

            func()
        Catch
        End Try
    End Sub

    Private Sub cbval10_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbval10.GotFocus
        Try
            If Len(cbval10.Text) > 0 Then
                LblTitle.Text = lblValues11.Text & " = " & cbval10.Text
                cbval10.Focus()

            End If


        Catch
        End Try
    End Sub

    Private Sub cbval11_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbval11.GotFocus
        Try
            If Len(cbval11.Text) > 0 Then
                LblTitle.Text = lblValues12.Text & " = " & cbval11.Text
                cbval11.Focus()

            End If


        Catch
        End Try
    End Sub


    Private Sub cbval12_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbval12.GotFocus
        Try
            If Len(cbval12.Text) > 0 Then
                LblTitle.Text = lblValues13.Text & " = " & cbval12.Text
                cbval12.Focus()

            End If


        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Last of the pairings in which cbvalN reads its caption from lblValues numbered N+1, so
    ''' cbval13 uses lblValues14; changing which label belongs to a box means editing that box's
    ''' handler by hand.
    ''' </summary>
    Private Sub cbval13_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbval13.GotFocus
        Try
            If Len(cbval13.Text) > 0 Then
                LblTitle.Text = lblValues14.Text & " = " & cbval13.Text
                cbval13.Focus()

            End If


        Catch
        End Try
    End Sub

    Private Sub FrmMultiValues_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Me.Close()
    End Sub

    Private Sub TabPage1_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage1.EnabledChanged

    End Sub
End Class
