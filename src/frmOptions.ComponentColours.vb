' Builds and edits the colour table for CAD features kept in the shared Instance.Features list.
' InitColourList fills lvColours with one row per recognised feature, holding a label, the CAD
' feature name and two swatches for the preview and component colours. Selecting a row stores the
' feature's index in CurrentFeatureID, and for admin users ShowColourInfo then loads that feature
' into the editor controls. The colour pickers, transparency trackbars and name box all write
' straight back to Instance.Features(CurrentFeatureID), so every edit goes to whichever feature
' was selected last. The key handlers at the end limit which characters the warning text boxes
' accept.
Imports System.Drawing
Imports cwOPTDEF.clsOptions
Imports cwLanguage.clsLanguage
Imports System.Windows.Forms

Partial Public Class frmOptions
    Inherits DevComponents.DotNetBar.Office2007Form

#Region "Component Colours"

    ''' <summary>
    ''' Clears and rebuilds the whole list from Instance.Features. A feature whose name matches no
    ''' Case below gets no row, so a row's position can differ from its feature index; the Tag set
    ''' later keeps the mapping.
    ''' </summary>
    Private Sub InitColourList()
        Dim newItem As ListViewItem = Nothing
        Dim rVal, gVal, bVal, tVal As Integer
        lvColours.Items.Clear()
        For i As Integer = 0 To Instance.nFeatures - 1
            newItem = Nothing
            ' In Layout or ModelWiz mode, any feature whose name contains "Prefix" is skipped, so
            ' "Component Prefix A" through "Component Prefix Z" get no rows there.
            If (Instance.AppType = eAppType.Layout Or
                Instance.AppType = eAppType.ModelWiz) And
                Instance.Features(i).Name.Contains("Prefix") Then Continue For
            ' The label is chosen by exact match on the feature name. An unmatched name leaves
            ' newItem as Nothing, and the row setup below is then skipped.
            Select Case Instance.Features(i).Name
                Case "Preview Highlight"
                    newItem = lvColours.Items.Add(langStr(992)) 'Preview Highlight
                Case "Preview Background"
                    newItem = lvColours.Items.Add(langStr(993)) 'Preview Background Colour
                Case "Board"
                    newItem = lvColours.Items.Add(langStr(508)) 'Board
                Case "Conductive Layer"
                    newItem = lvColours.Items.Add(langStr(1576))  'Conductive Layer
                Case "Dielectric Layer"
                    newItem = lvColours.Items.Add(langStr(1577))  'Dielectric Layer
                Case "Panel"
                    newItem = lvColours.Items.Add(langStr(994))  'Panel
                Case "Electrical Component"
                    newItem = lvColours.Items.Add(langStr(995))  'Electrical Component
                Case "Component Prefix A"
                    ' Each prefix row shares text 996 and appends its letter, so "Component Prefix
                    ' C" is shown as langStr(996) & " C".
                    newItem = lvColours.Items.Add(langStr(996) & " A")
                Case "Component Prefix B"
                    newItem = lvColours.Items.Add(langStr(996) & " B")
                Case "Component Prefix C"
                    newItem = lvColours.Items.Add(langStr(996) & " C")
                Case "Component Prefix D"
                    newItem = lvColours.Items.Add(langStr(996) & " D")
                Case "Component Prefix E"
                    newItem = lvColours.Items.Add(langStr(996) & " E")
                Case "Component Prefix F"
                    newItem = lvColours.Items.Add(langStr(996) & " F")
                Case "Component Prefix G"
                    newItem = lvColours.Items.Add(langStr(996) & " G")
                Case "Component Prefix H"
                    newItem = lvColours.Items.Add(langStr(996) & " H")
                Case "Component Prefix I"
                    newItem = lvColours.Items.Add(langStr(996) & " I")
                Case "Component Prefix J"
                    newItem = lvColours.Items.Add(langStr(996) & " J")
                Case "Component Prefix K"
                    newItem = lvColours.Items.Add(langStr(996) & " K")
                Case "Component Prefix L"
                    newItem = lvColours.Items.Add(langStr(996) & " L")
                Case "Component Prefix M"
                    newItem = lvColours.Items.Add(langStr(996) & " M")
                Case "Component Prefix N"
                    newItem = lvColours.Items.Add(langStr(996) & " N")
                Case "Component Prefix O"
                    newItem = lvColours.Items.Add(langStr(996) & " O")
                Case "Component Prefix P"
                    newItem = lvColours.Items.Add(langStr(996) & " P")
                Case "Component Prefix Q"
                    newItem = lvColours.Items.Add(langStr(996) & " Q")
                Case "Component Prefix R"
                    newItem = lvColours.Items.Add(langStr(996) & " R")
                Case "Component Prefix S"
                    newItem = lvColours.Items.Add(langStr(996) & " S")
                Case "Component Prefix T"
                    newItem = lvColours.Items.Add(langStr(996) & " T")
                Case "Component Prefix U"
                    newItem = lvColours.Items.Add(langStr(996) & " U")
                Case "Component Prefix V"
                    newItem = lvColours.Items.Add(langStr(996) & " V")
                Case "Component Prefix W"
                    newItem = lvColours.Items.Add(langStr(996) & " W")
                Case "Component Prefix X"
                    newItem = lvColours.Items.Add(langStr(996) & " X")
                Case "Component Prefix Y"
                    newItem = lvColours.Items.Add(langStr(996) & " Y")
                Case "Component Prefix Z"
                    newItem = lvColours.Items.Add(langStr(996) & " Z")
                Case "Mechanical Component"
                    newItem = lvColours.Items.Add(langStr(997))  'Mechanical Component
                Case "Plated Hole"
                    newItem = lvColours.Items.Add(langStr(598))
                Case "Non Plated Hole"
                    newItem = lvColours.Items.Add(langStr(597))  '"Hole"
                Case "Trace"
                    newItem = lvColours.Items.Add(langStr(592))  '"Trace"
                Case "Pads"
                    newItem = lvColours.Items.Add(langStr(593))  '"Pads"
                Case "Filled Area"
                    newItem = lvColours.Items.Add(langStr(956))  '"Filled Area"
                Case "Via"
                    newItem = lvColours.Items.Add(langStr(446))  '"Via"
                Case "Annotations"
                    newItem = lvColours.Items.Add(langStr(595))  '"Annotations"
                Case "Pin"
                    newItem = lvColours.Items.Add(langStr(444))  '"Pin"
                Case "Other Outline Area"
                    newItem = lvColours.Items.Add(langStr(518))  '"Other: Outline/Area"
                Case "Routing Keep-in Area"
                    newItem = lvColours.Items.Add(langStr(509))  '"Routing Keep-in Area"
                Case "Component Keep-in Area"
                    newItem = lvColours.Items.Add(langStr(510))  '"Component Keep-in Area"
                Case "Routing Keep-out Area"
                    newItem = lvColours.Items.Add(langStr(511))  '"Routing Keep-out Area"
                Case "Component Keep-out area"
                    newItem = lvColours.Items.Add(langStr(512))  '"Component Keep-out area"
                Case "Via Keep-Out Area"
                    newItem = lvColours.Items.Add(langStr(513))  '"Via Keep-Out Area"
                Case "Trace Keep-Out Area"
                    newItem = lvColours.Items.Add(langStr(514))  '"Trace Keep-Out Area"
                Case "Testpoint Keep-Out Area"
                    newItem = lvColours.Items.Add(langStr(515))  '"Testpoint Keep-Out Area"
                Case "Silkscreen Keep-Out Area"
                    newItem = lvColours.Items.Add(langStr(516))  '"Silkscreen Keep-Out Area"
                Case "Hole Keep-Out Area"
                    newItem = lvColours.Items.Add(langStr(517))  '"Hole Keep-Out Area"
                Case "Placement Group Area"
                    newItem = lvColours.Items.Add(langStr(2212))  '"Placement Group"
                Case "Soldermask Keep-Out Area"
                    newItem = lvColours.Items.Add(langStr(2702))  '"Soldermask Keep-Out Area"
            End Select
            ' Rows are given four columns: label, CAD name, preview swatch (sub-item 2) and
            ' component swatch (sub-item 3).
            If newItem IsNot Nothing Then
                ' Without this the item's own style would override the sub-item BackColor values
                ' set below, and the swatches would not show.
                newItem.UseItemStyleForSubItems = False
                ' The feature index is stored as a string and read back with CInt in
                ' lvColours_SelectedIndexChanged. Using the list position instead would point at
                ' the wrong feature once rows have been skipped.
                newItem.Tag = CStr(i)
                ' A Layer feature whose CAD name is one character long is shown with a blank name.
                ' ShowColourInfo also locks the name box and preview group for one-character
                ' names.
                If Instance.Features(i).ComponentType = cwUDTDEF.clsBaseComponent.ComponentType.Layer And
                    Instance.Features(i).CADFeatureName.Length = 1 Then
                    newItem.SubItems.Add("")
                Else
                    newItem.SubItems.Add(Instance.Features(i).CADFeatureName)
                End If
                ' These two empty sub-items hold no text; they exist only so that indices 2 and 3
                ' can carry the swatch colours.
                newItem.SubItems.Add("")
                newItem.SubItems.Add("")
                tVal = Instance.Features(i).PreviewColour.Tval
                rVal = Instance.Features(i).PreviewColour.Rval
                gVal = Instance.Features(i).PreviewColour.Gval
                bVal = Instance.Features(i).PreviewColour.Bval
                ' Tval goes into the alpha slot of FromArgb, so the swatch shows the transparency
                ' setting; a Tval of 0 gives a fully transparent swatch. FromArgb throws if any
                ' value lies outside 0 to 255.
                newItem.SubItems(2).BackColor = Color.FromArgb(tVal, rVal, gVal, bVal)
                tVal = Instance.Features(i).ComponentColour.Tval
                rVal = Instance.Features(i).ComponentColour.Rval
                gVal = Instance.Features(i).ComponentColour.Gval
                bVal = Instance.Features(i).ComponentColour.Bval
                newItem.SubItems(3).BackColor = Color.FromArgb(tVal, rVal, gVal, bVal)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The count check covers the moment when the selection is empty, for example while rows are
    ''' being cleared. CurrentFeatureID is updated for every user, but the editor controls are
    ''' refreshed only for admin users.
    ''' </summary>
    Private Sub lvColours_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvColours.SelectedIndexChanged

        If lvColours.SelectedItems IsNot Nothing AndAlso
            lvColours.SelectedItems.Count > 0 Then
            CurrentFeatureID = CInt(lvColours.SelectedItems(0).Tag)

            If Instance.IsAdminUser = True Then ' only allow editor user to edit options
                ShowColourInfo()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Copies the selected feature into the editors. Each colour swatch is shown opaque, with its
    ''' transparency moved to its trackbar instead. Setting these controls fires their change
    ''' handlers, which write the same values back to the feature.
    ''' </summary>
    Private Sub ShowColourInfo()
        ' Any exception, such as a trackbar value outside its range or a bad index, is caught and
        ' ignored, so the controls may be left partly updated.
        Try
            Dim rVal, gVal, bVal, tVal As Byte
            txtFeatureName.Text = Instance.Features(CurrentFeatureID).CADFeatureName
            rVal = Instance.Features(CurrentFeatureID).ComponentColour.Rval
            gVal = Instance.Features(CurrentFeatureID).ComponentColour.Gval
            bVal = Instance.Features(CurrentFeatureID).ComponentColour.Bval
            tVal = Instance.Features(CurrentFeatureID).ComponentColour.Tval
            pbModelColour.BackColor = Color.FromArgb(rVal, gVal, bVal)
            tbMTransparency.Value = tVal
            rVal = Instance.Features(CurrentFeatureID).PreviewColour.Rval
            gVal = Instance.Features(CurrentFeatureID).PreviewColour.Gval
            bVal = Instance.Features(CurrentFeatureID).PreviewColour.Bval
            tVal = Instance.Features(CurrentFeatureID).PreviewColour.Tval
            pbPreviewColour.BackColor = Color.FromArgb(rVal, gVal, bVal)
            tbPTransparency.Value = tVal
            ' For example, a name of "" disables the model group but leaves the name box and
            ' preview group enabled. A name of "X" enables the model group but disables the name
            ' box and preview group.
            If Instance.Features(CurrentFeatureID).CADFeatureName.Length = 0 Then
                gpModel.Enabled = False
            Else
                gpModel.Enabled = True
            End If
            If Instance.Features(CurrentFeatureID).CADFeatureName.Length = 1 Then
                txtFeatureName.Enabled = False
                gpPreview.Enabled = False
            Else
                txtFeatureName.Enabled = True
                gpPreview.Enabled = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A cancelled dialog changes nothing. Only the R, G and B values come from the dialog;
    ''' transparency still comes from the trackbar.
    ''' </summary>
    Private Sub pbPreviewColour_Click(sender As Object, e As EventArgs) Handles pbPreviewColour.Click
        Dim colDlg As New System.Windows.Forms.ColorDialog
        If colDlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            pbPreviewColour.BackColor = colDlg.Color
            Update_Colour_Values(colDlg.Color.R, colDlg.Color.G, colDlg.Color.B, True)
        End If
    End Sub

    ''' <summary>
    ''' Mirrors pbPreviewColour_Click but passes False, so the component colour is updated instead
    ''' of the preview colour.
    ''' </summary>
    Private Sub pbModelColour_Click(sender As Object, e As EventArgs) Handles pbModelColour.Click
        Dim colDlg As New System.Windows.Forms.ColorDialog
        If colDlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            pbModelColour.BackColor = colDlg.Color
            Update_Colour_Values(colDlg.Color.R, colDlg.Color.G, colDlg.Color.B, False)
        End If
    End Sub

    ''' <summary>
    ''' Both Tval values are copied from the trackbars first, whichever colour was picked. Then the
    ''' chosen colour's RGB is stored, and the list is rebuilt so its swatches show the change. The
    ''' rebuild clears the list, but CurrentFeatureID keeps its value.
    ''' </summary>
    Private Sub Update_Colour_Values(rVal As Byte, gVal As Byte, bVal As Byte, PreviewColour As Boolean)
        Instance.Features(CurrentFeatureID).ComponentColour.Tval = CByte(tbMTransparency.Value)
        Instance.Features(CurrentFeatureID).PreviewColour.Tval = CByte(tbPTransparency.Value)
        If PreviewColour Then
            Instance.Features(CurrentFeatureID).PreviewColour.Rval = rVal
            Instance.Features(CurrentFeatureID).PreviewColour.Gval = gVal
            Instance.Features(CurrentFeatureID).PreviewColour.Bval = bVal
        Else
            Instance.Features(CurrentFeatureID).ComponentColour.Rval = rVal
            Instance.Features(CurrentFeatureID).ComponentColour.Gval = gVal
            Instance.Features(CurrentFeatureID).ComponentColour.Bval = bVal
        End If
        InitColourList()
    End Sub

    ''' <summary>
    ''' Empty text is never written back, so clearing the box keeps the last non-empty name. This
    ''' handler also fires when ShowColourInfo sets the text from code.
    ''' </summary>
    Private Sub txtFeatureName_TextChanged(sender As Object, e As EventArgs) Handles txtFeatureName.TextChanged
        If txtFeatureName.Text <> "" Then
            Instance.Features(CurrentFeatureID).CADFeatureName = txtFeatureName.Text
        End If
    End Sub

    ''' <summary>
    ''' The Visible check skips writes while the form is being set up and not yet shown. The new
    ''' Tval is stored at once, but the list swatch only changes at the next InitColourList.
    ''' </summary>
    Private Sub tbPTransparency_ValueChanged(sender As Object, e As EventArgs) Handles tbPTransparency.ValueChanged
        If Me.Visible Then
            tbPTransparency.Text = tbPTransparency.Value.ToString & "%"
            Instance.Features(CurrentFeatureID).PreviewColour.Tval = CByte(tbPTransparency.Value)
        End If
    End Sub

    ''' <summary>
    ''' Same as tbPTransparency_ValueChanged, but for the component colour's transparency.
    ''' </summary>
    Private Sub tbMTransparency_ValueChanged(sender As Object, e As EventArgs) Handles tbMTransparency.ValueChanged
        If Me.Visible Then
            tbMTransparency.Text = tbMTransparency.Value.ToString & "%"
            Instance.Features(CurrentFeatureID).ComponentColour.Tval = CByte(tbMTransparency.Value)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Rejects characters from '!' to '/' and from ':' to '~', so digits, space, control keys such
    ''' as backspace, and characters beyond that range still pass. For example, '.' and '-' fall in
    ''' the first range, so decimals and negative signs cannot be typed.
    ''' </summary>
    Private Sub txtComponentWarning_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtComponentWarning.KeyPress,
        txtAreaWarning.KeyPress, txtNoteWarning.KeyPress, txtOutlineWarning.KeyPress, txtPadWarning.KeyPress, txtTraceWarning.KeyPress
        If (e.KeyChar >= "!" And e.KeyChar <= "/") Or
               (e.KeyChar >= ":" And e.KeyChar <= "~") Then e.Handled = True                               'Limit input to numeric values only
    End Sub

    ''' <summary>
    ''' Applies the same character filter to the hole warning box, in its own handler.
    ''' </summary>
    Private Sub txtHoleWarning_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtHoleWarning.KeyPress
        If (e.KeyChar >= "!" And e.KeyChar <= "/") Or
               (e.KeyChar >= ":" And e.KeyChar <= "~") Then e.Handled = True                               'Limit input to numeric values only
    End Sub

End Class
