' Marks a feature as unavailable in the limited edition by disabling the given control or
' tool-strip item, adding a "Full version only" tooltip and attaching a lock image from
' My.Resources.Bloquear. NoLiberado receives the item as Object and calls its members late-bound,
' so one routine serves both Windows Forms controls and ToolStrip items. The tooltip goes on the
' item's own ToolTipText for tool-strip items, or through the supplied ToolTip for controls. The
' lock image is chosen by type: it is set directly, overlaid on the existing image, drawn as a
' small button next to the control, or shown as a replacement menu entry.
Partial Module Declaraciones

#Region "Funciones Genéricas"
    Public Sub NoLiberado(ByVal MiControl As Object, ByVal MiForm As Form, ByVal MiTooltip As ToolTip, Optional ByVal Tipo As Byte = 0)
        MiControl.enabled = False
        If TypeOf MiControl Is ToolStripButton Or TypeOf MiControl Is ToolStripMenuItem Or TypeOf MiControl Is ToolStripComboBox Or TypeOf MiControl Is ToolStripDropDownButton Or TypeOf MiControl Is ToolStripSplitButton Then
            ' Replacing any earlier copy of the note before appending it keeps repeated calls on
            ' the same item from stacking the suffix.
            If MiControl.tooltiptext = "" Then
                MiControl.tooltiptext = "Función sólo disponible en versión Full!"
            Else
                MiControl.tooltiptext = Replace(MiControl.tooltiptext, vbCrLf & "(función sólo disponible en versión Full!)", "") & vbCrLf & "(función sólo disponible en versión Full!)"
            End If
        Else
            ' Controls have no tooltip property of their own, so the text lives in the shared
            ' MiTooltip passed by the caller.
            If MiTooltip.GetToolTip(MiControl) = "" Then
                MiTooltip.SetToolTip(MiControl, "Función sólo disponible en versión Full!")
            Else
                MiTooltip.SetToolTip(MiControl, (Replace(MiTooltip.GetToolTip(MiControl), vbCrLf & "(función sólo disponible en versión Full!)", "")) & vbCrLf & "(función sólo disponible en versión Full!)")
            End If
        End If
        If TypeOf MiControl Is CheckBox Then
            Dim MiSubControl As CheckBox = MiControl
            ' Button-style check boxes keep their layout and only overlay the lock. Standard ones
            ' get the lock at the top left ahead of the text, with a popup flat style.
            If MiSubControl.Appearance = Appearance.Button Then
                MiControl.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
            Else
                MiControl.imagealign = ContentAlignment.TopLeft
                MiControl.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
                MiControl.FlatStyle = FlatStyle.Popup
            End If
            MiControl.image = My.Resources.Bloquear
        ElseIf TypeOf MiControl Is RadioButton Then
            Dim MiSubControl As RadioButton = MiControl
            If MiSubControl.Appearance = Appearance.Button Then
                MiControl.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
            Else
                MiControl.imagealign = ContentAlignment.TopLeft
                MiControl.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
                MiControl.FlatStyle = FlatStyle.Popup
            End If
            MiControl.image = My.Resources.Bloquear
        ElseIf TypeOf MiControl Is Button Then
            ' Buttons with no image simply get the lock. Otherwise the lock is shrunk to three
            ' quarters of the existing image and drawn onto a copy of it. For example, a 32x32
            ' image gets a 24x24 lock drawn at (11, 9), since CInt(10.67)=11 and CInt(9.14)=9, so
            ' the lock runs past the right and bottom edges of the copy.
            If IsNothing(MiControl.image) Then
                MiControl.image = My.Resources.Bloquear
            Else
                Dim MiSubControl As Button = MiControl
                Dim Imagen As New Bitmap(My.Resources.Bloquear, New Size(CInt(MiSubControl.Image.Width * 3 / 4), CInt(MiSubControl.Image.Height * 3 / 4)))
                Dim MiImagen As New Bitmap(MiSubControl.Image)
                Dim MiGraphic As Graphics = Graphics.FromImage(MiImagen)
                MiGraphic.DrawImage(Imagen, CInt(MiSubControl.Image.Width * 2 / 6), CInt(MiSubControl.Image.Height * 2 / 7))
                MiControl.image = MiImagen
            End If
        ElseIf TypeOf MiControl Is TabPage Then
            Dim MiSubControl As TabPage = MiControl
            ' Uses index 0 of the owning TabControl's ImageList as the tab's image.
            MiSubControl.ImageIndex = 0
        ElseIf TypeOf MiControl Is ComboBox Or TypeOf MiControl Is MaskedTextBox Or TypeOf MiControl Is ListBox Or TypeOf MiControl Is TextBox Or TypeOf MiControl Is DataGridView Or TypeOf MiControl Is Panel Then
            Dim MiBoton As New Button
            ' The lock button's side is the control's height up to 25, otherwise 18. For example,
            ' height 21 gives 21 and height 30 gives 18.
            MiBoton.Width = IIf(MiControl.height > 25, 18, MiControl.height)
            MiBoton.Image = My.Resources.Bloquear
            ' Tipo 1 keeps the button at the control's left edge. Any other value moves it to the
            ' right edge, with Left = control width minus button width. Either way it is a child
            ' of the control, so its coordinates are relative to that control.
            If Tipo = 1 Then
                ' The anchors are AnchorStyles flag sums (Top=1, Bottom=2, Left=4, Right=8). For
                ' example, 7 is Top|Bottom|Left, 15 is all four, 11 is Top|Bottom|Right and 14 is
                ' Bottom|Left|Right. Each case is mapped to a corner anchor so the button stays
                ' beside the chosen edge when the control resizes.
                If MiControl.anchor = 7 Or MiControl.anchor = 15 Then
                    MiBoton.Anchor = AnchorStyles.Top Or AnchorStyles.Left
                ElseIf MiControl.anchor = 11 Then
                    MiBoton.Anchor = AnchorStyles.Top Or AnchorStyles.Right
                ElseIf MiControl.anchor = 14 Then
                    MiBoton.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
                Else
                    MiBoton.Anchor = MiControl.anchor
                End If
            Else
                ' On the right-edge layout, 6 (Bottom|Left) and 7 pin to the top left, while 15,
                ' 11 and 13 (Top|Left|Right) pin to the top right.
                If MiControl.anchor = 7 Or MiControl.anchor = 6 Then
                    MiBoton.Anchor = AnchorStyles.Top Or AnchorStyles.Left
                ElseIf MiControl.anchor = 15 Or MiControl.anchor = 11 Or MiControl.anchor = 13 Then
                    MiBoton.Anchor = AnchorStyles.Top Or AnchorStyles.Right
                ElseIf MiControl.anchor = 14 Then
                    MiBoton.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
                Else
                    MiBoton.Anchor = MiControl.anchor
                End If
                MiBoton.Left = MiControl.width - MiBoton.Width
            End If
            ' Text boxes shrink the button further by LetraGrande. Height is then set equal to the
            ' width, so the button stays square.
            If TypeOf MiControl Is TextBox Or TypeOf MiControl Is MaskedTextBox Then MiBoton.Width = MiBoton.Width - (LetraGrande + 0)
            MiBoton.Height = MiBoton.Width
            MiControl.controls.add(MiBoton)
        ElseIf TypeOf MiControl Is ToolStripButton Then
            If IsNothing(MiControl.image) Then
                MiControl.image = My.Resources.Bloquear
            Else
                Dim MiSubControl As ToolStripButton = MiControl
                Dim Imagen As New Bitmap(My.Resources.Bloquear, New Size(CInt(MiSubControl.Image.Width * 3 / 4), CInt(MiSubControl.Image.Height * 3 / 4)))
                Dim MiImagen As New Bitmap(MiSubControl.Image)
                Dim MiGraphic As Graphics = Graphics.FromImage(MiImagen)
                MiGraphic.DrawImage(Imagen, CInt(MiSubControl.Image.Width * 2 / 6), CInt(MiSubControl.Image.Height * 2 / 7))
                MiControl.image = MiImagen
            End If
        ElseIf TypeOf MiControl Is ToolStripMenuItem Then
            Dim MiSubControl As ToolStripMenuItem = MiControl
            If IsNothing(MiControl.image) Then
                ' Menu items with no image get the lock only when their MergeAction is not Remove.
                If MiSubControl.MergeAction <> MergeAction.Remove Then MiControl.image = My.Resources.Bloquear
            Else
                Dim Imagen As New Bitmap(My.Resources.Bloquear, New Size(CInt(MiSubControl.Image.Width * 3 / 4), CInt(MiSubControl.Image.Height * 3 / 4)))
                Dim MiImagen As New Bitmap(MiSubControl.Image)
                Dim MiGraphic As Graphics = Graphics.FromImage(MiImagen)
                MiGraphic.DrawImage(Imagen, CInt(MiSubControl.Image.Width * 2 / 6), CInt(MiSubControl.Image.Height * 2 / 7))
                MiControl.image = MiImagen
            End If
        ElseIf TypeOf MiControl Is ToolStripComboBox Then
            ' Inside a drop-down menu, the combo is hidden and replaced by a disabled menu item
            ' appended at the end of the owner's Items. That item shows the combo's text, or a
            ' fixed label when the text is empty.
            If TypeOf MiControl.Owner Is ToolStripDropDownMenu Then
                MiControl.visible = False
                Dim MiToolstrip As ToolStrip = MiControl.Owner
                Dim MiToolStripBoton As New ToolStripMenuItem
                MiToolStripBoton.Text = IIf(MiControl.text = "", "Filtro especial no disponible", MiControl.text)
                MiToolStripBoton.Image = My.Resources.Bloquear
                MiToolStripBoton.Enabled = False
                MiToolStripBoton.ToolTipText = "Filtro sólo disponible en la versión Full!"
                MiToolstrip.Items.Add(MiToolStripBoton)
            Else
                Dim MiBoton As New Button
                ' On a plain tool strip, a disabled square button is added to MiForm instead,
                ' sized as above but from Bounds height minus 2. For example, height 25 gives 23.
                ' BringToFront keeps it drawn above the strip.
                MiBoton.Width = IIf(MiControl.bounds.height > 25, 18, MiControl.bounds.height - 2)
                MiBoton.Height = MiBoton.Width
                MiBoton.Image = My.Resources.Bloquear
                MiBoton.Top = MiControl.bounds.Top
                If Tipo = 1 Then
                    MiBoton.Left = MiControl.bounds.left
                Else
                    ' The +1 moves the button one pixel right of the item's right edge. For
                    ' example, Bounds left 100 and width 120 with a 23-pixel button gives Left
                    ' 198.
                    MiBoton.Left = MiControl.bounds.left + MiControl.bounds.width - MiBoton.Width + 1
                End If
                MiForm.Controls.Add(MiBoton)
                MiBoton.BringToFront()
                MiBoton.Enabled = False
            End If
        ElseIf TypeOf MiControl Is ToolStripDropDownButton Then
            Dim MiSubControl As ToolStripDropDownButton = MiControl
            ' With no image, the drop-down and split buttons also switch to ImageAndText with
            ' Overlay, so the lock appears without hiding the text.
            If IsNothing(MiControl.image) Then
                MiControl.image = My.Resources.Bloquear
                MiControl.displaystyle = ToolStripItemDisplayStyle.ImageAndText
                MiControl.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
            Else
                Dim Imagen As New Bitmap(My.Resources.Bloquear, New Size(CInt(MiSubControl.Image.Width * 3 / 4), CInt(MiSubControl.Image.Height * 3 / 4)))
                Dim MiImagen As New Bitmap(MiSubControl.Image)
                Dim MiGraphic As Graphics = Graphics.FromImage(MiImagen)
                MiGraphic.DrawImage(Imagen, CInt(MiSubControl.Image.Width * 2 / 6), CInt(MiSubControl.Image.Height * 2 / 7))
                MiControl.image = MiImagen
            End If
        ElseIf TypeOf MiControl Is ToolStripSplitButton Then
            Dim MiSubControl As ToolStripSplitButton = MiControl
            If IsNothing(MiControl.image) Then
                MiControl.image = My.Resources.Bloquear
                MiControl.displaystyle = ToolStripItemDisplayStyle.ImageAndText
                MiControl.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
            Else
                Dim Imagen As New Bitmap(My.Resources.Bloquear, New Size(CInt(MiSubControl.Image.Width * 3 / 4), CInt(MiSubControl.Image.Height * 3 / 4)))
                Dim MiImagen As New Bitmap(MiSubControl.Image)
                Dim MiGraphic As Graphics = Graphics.FromImage(MiImagen)
                MiGraphic.DrawImage(Imagen, CInt(MiSubControl.Image.Width * 2 / 6), CInt(MiSubControl.Image.Height * 2 / 7))
                MiControl.image = MiImagen
            End If
        End If
    End Sub


#End Region
End Module
