' Applies a skin folder to a Windows Forms form: it reads Skin.xml from the folder, then for each
' element finds the named control (the form itself or any nested descendant), may move it under
' another parent, and sets its font, bounds, visibility, colours and images. Image names are
' resolved under the folder's Images subfolder, and only files that exist are passed to
' ApplySkinToControl, which picks the properties to set from the control's type name. After all
' elements, the two VU meters with fixed names receive the whole skin. Any error is rethrown
' wrapped with a general message.
Option Explicit On

Imports System.IO
Imports System.Collections.Generic

Namespace Skinning
    Public Class SkinningManager
        ''' <summary>
        ''' Returns the loaded SkinInfo with SkinPath set to the full path of Skin.xml, so callers
        ''' can reuse the settings.
        ''' </summary>
        Public Shared Function ApplySkin(ByVal DirectoryPath As String, ByVal Parent As System.Windows.Forms.Form) As SkinInfo
            Try
                'Make sure we have a valid parent directory
                DirectoryPath += IIf(Right(DirectoryPath, 1) <> "\", "\", String.Empty)
                'Get the directory for the images
                Dim sImagesDir As String = DirectoryPath & "Images"
                ' Adds a trailing backslash only when missing; DirectoryPath "Skins\Blue" becomes
                ' "Skins\Blue\" and the images folder "Skins\Blue\Images\".
                sImagesDir += IIf(Right(sImagesDir, 1) <> "\", "\", String.Empty)

                Dim oFileInfo As FileInfo
                oFileInfo = New FileInfo(DirectoryPath + "Skin.xml")
                ' A missing Skin.xml stops the whole skin; this exception is wrapped again by the
                ' catch at the end.
                If Not oFileInfo.Exists Then
                    Throw New Exception("Skin.xml in directory '" + DirectoryPath + "' does not exist")
                End If

                'Load up the specified skin info
                Dim objSkinSettings As SkinInfo = SkinInfo.LoadFromDisk(oFileInfo.FullName)
                ' Overwrites SkinPath with the file actually read, whatever the loaded XML held.
                objSkinSettings.SkinPath = oFileInfo.FullName

                'Now that we have a directory and a valid skin to apply to the form, run through the elements to skin and do so
                Dim oControl As System.Windows.Forms.Control = Nothing
                Dim oParent As System.Windows.Forms.Control = Nothing
                Dim sExistingParent As String = String.Empty
                For Each oElement As SkinElementItem In objSkinSettings.ElementCollection
                    If Strings.UCase(oElement.ControlName) = Strings.UCase("Pic_Updates_Normal") Then
                        oElement = oElement
                    End If

                    If oElement.Width = -10 Then
                        oElement = oElement
                    End If

                    oControl = Nothing
                    'First see if the designated control HAS to be used
                    If Parent.Name = oElement.ControlName Then
                        ' The form is tested by a direct name comparison before its descendants
                        ' are searched, so an element can target the form itself.
                        oControl = Parent
                    Else
                        ' The search is depth-first through all descendants and ignores case and
                        ' surrounding spaces; the first match wins.
                        oControl = FindControlInParent(Parent.Controls, oElement.ControlName)
                    End If

                    ' Elements whose control is not found are skipped without error.
                    If oControl IsNot Nothing Then
                        ' Reset for each control so one without a parent compares as an empty
                        ' name.
                        sExistingParent = String.Empty
                        With oControl
                            If .Parent IsNot Nothing Then
                                sExistingParent = .Parent.Name
                            End If
                        End With
                        ' Reparenting happens only when the element names a parent, that parent
                        ' differs from the current one, and the control is not the form; the
                        ' Object casts make IsNot compare references.
                        If oElement.ParentControlName <> String.Empty AndAlso oElement.ParentControlName <> sExistingParent _
                                AndAlso CType(oControl, Object) IsNot CType(Parent, Object) Then
                            ' The target parent is searched among the form's descendants only, so
                            ' the form itself can't be named as a target parent here.
                            oParent = FindControlInParent(Parent.Controls, oElement.ParentControlName)
                            If oParent IsNot Nothing Then
                                ' Removes the control from its old parent before adding it to the
                                ' new one, then moves it to the new parent's top-left corner and
                                ' raises it above its siblings.
                                oControl.Parent.Controls.Remove(oControl)
                                oParent.Controls.Add(oControl)
                                oControl.Location = New Point(0, 0)
                                oControl.BringToFront()
                            End If
                        End If

                        'Now that we have a control - We need to set the font and size by default
                        If oElement.FontName <> String.Empty OrElse oElement.FontSize > 0 Then
                            ' A missing name or size keeps the control's current one; a skin size
                            ' is taken in pixels, otherwise the old unit is kept, so size 12 gives
                            ' a 12-pixel font whatever unit the old font used. The style is always
                            ' kept.
                            oControl.Font = New Font( _
                                CStr(IIf(oElement.FontName <> String.Empty, oElement.FontName, oControl.Font.Name)), _
                                IIf(oElement.FontSize > 0, oElement.FontSize, oControl.Font.Size), _
                                oControl.Font.Style, _
                                CType(IIf(oElement.FontSize > 0, GraphicsUnit.Pixel, _
                 oControl.Font.Unit), GraphicsUnit))
                        End If

                        'Set Size and Position
                        If oElement.X >= 0 Then
                            ' Zero and positive values are absolute coordinates within the parent;
                            ' an X or Y of -10 is resolved further down, once the size is known.
                            oControl.Left = oElement.X
                        ElseIf oElement.X = -10 Then

                        End If
                        If oElement.Y >= 0 Then oControl.Top = oElement.Y
                        ' Width and height apply only when positive; zero keeps the current size,
                        ' and a width of -10 is handled below.
                        If oElement.Width > 0 Then
                            oControl.Width = oElement.Width
                        ElseIf oElement.Width = -10 Then

                        End If
                        If oElement.Height > 0 Then oControl.Height = oElement.Height

                        ' Uses the Left already set above: width -10 stretches the control to 20
                        ' pixels short of the parent's right edge, so a parent 800 wide with Left
                        ' 100 gives Width 680.
                        If oElement.Width = -10 Then
                            oControl.Width = oControl.Parent.Width - oControl.Left - 20
                        End If
                        ' Computed after the width so right-alignment uses the final width; parent
                        ' width 800 and control width 200 give Left 580, leaving a 20-pixel
                        ' margin.
                        If oElement.X = -10 Then
                            oControl.Left = oControl.Parent.Width - oControl.Width - 20
                        End If
                        ' Bottom-aligns with a 42-pixel gap; parent height 600 and control height
                        ' 50 give Top 508.
                        If oElement.Y = -10 Then
                            oControl.Top = oControl.Parent.Height - oControl.Height - 42
                        End If

                        ' This method only hides; it never makes a control visible, so a control
                        ' that starts hidden stays hidden.
                        If oElement.IsHidden = True Then
                            oControl.Visible = False
                        End If

                        'Set Background and Forecolor
                        If oElement.Forecolor <> String.Empty Then
                            ' Names must be known color names such as Red or White; an unknown
                            ' name yields a color whose ARGB components are all zero instead of an
                            ' error.
                            oControl.ForeColor = Drawing.Color.FromName(oElement.Forecolor)
                            ' This is an exact type match, so classes derived from QUASAVIOLabel
                            ' keep app styling.
                            If oControl.GetType Is GetType(QUASAVIO.Objects.UserControls.QUASAVIOLabel) Then
                                CType(oControl, UserControls.QUASAVIOLabel).UseAppStyling = False
                            End If
                        End If
                        If oElement.Backcolor <> String.Empty Then
                            oControl.BackColor = Drawing.Color.FromName(oElement.Backcolor)
                        End If

                        'Now we know the control override the images if we should so help us skin the control if an image is present
                        If oElement.Image <> String.Empty Then
                            'Make sure that we have the main image
                            Dim sImgPath As String = String.Empty
                            Dim sImgOverPath As String = String.Empty
                            Dim sImgDisabledPath As String = String.Empty
                            Dim sImgMouseDownPath As String = String.Empty
                            Dim sImgBtnSelected As String = String.Empty
                            ' Image names are relative to the Images folder; if the main image is
                            ' missing, none of the state images are applied either.
                            oFileInfo = New FileInfo(sImagesDir & oElement.Image)

                            'Now look for a over image
                            If oFileInfo.Exists Then
                                sImgPath = oFileInfo.FullName

                                'Create the default image
                                If oElement.ImageOver <> String.Empty Then
                                    ' Each optional state image is kept only if named and present;
                                    ' otherwise its path stays empty and ApplySkinToControl leaves
                                    ' that state alone.
                                    oFileInfo = New FileInfo(sImagesDir & oElement.ImageOver)
                                    If oFileInfo.Exists Then
                                        sImgOverPath = oFileInfo.FullName
                                    End If
                                End If
                                If oElement.ImageDisabled <> String.Empty Then
                                    oFileInfo = New FileInfo(sImagesDir & oElement.ImageDisabled)
                                    If oFileInfo.Exists Then
                                        sImgDisabledPath = oFileInfo.FullName
                                    End If
                                End If
                                If oElement.ImageMouseDown <> String.Empty Then
                                    oFileInfo = New FileInfo(sImagesDir & oElement.ImageMouseDown)
                                    If oFileInfo.Exists Then
                                        sImgMouseDownPath = oFileInfo.FullName
                                    End If
                                End If
                                If oElement.ImageButtonSelected <> String.Empty Then
                                    oFileInfo = New FileInfo(sImagesDir & oElement.ImageButtonSelected)
                                    If oFileInfo.Exists Then
                                        sImgBtnSelected = oFileInfo.FullName
                                    End If
                                End If
                                'Now that we have the images we can start changing this control
                                ApplySkinToControl(oControl, sImgPath, sImgOverPath, sImgDisabledPath, sImgMouseDownPath, sImgBtnSelected, oElement.ButtonIconOnly)
                            End If
                        End If
                    End If
                Next

                'If we have skinning label displyers on this control - There updaters will need to go to there partner controls for updating
                'their values and for knowing what to display - We also need to do this last because we need the update notifier to run
                'After all settings overrides have been applied
                Dim oVU As UserControls.HTFRVUMeterSkinnable = _
                    CType(FindControlInParent(Parent.Controls, "HTFRVUMeterSkinIN"), UserControls.HTFRVUMeterSkinnable)
                ' Both VU meters receive the same SkinInfo, and a meter missing from the form is
                ' skipped; a control with that name but of another type makes the cast fail, which
                ' the catch below wraps.
                If oVU IsNot Nothing Then oVU.SubmitSkin(objSkinSettings)
                oVU = CType(FindControlInParent(Parent.Controls, "HTFRVUMeterSkinOUT"), UserControls.HTFRVUMeterSkinnable)
                If oVU IsNot Nothing Then oVU.SubmitSkin(objSkinSettings)

                'Return the skin data in case we need it
                Return objSkinSettings

            Catch ex As Exception
                ' Every failure, including a missing Skin.xml or an image that fails to load,
                ' comes out as this exception with the original as its inner exception.
                Throw New Exception("There was a problem while attempting to apply the skin", ex)
            End Try

        End Function

        ' This function will apply the given image (kind of) to the control passed in - This can be optimized/cleaned up if necessary
        Private Shared Sub ApplySkinToControl( _
                        ByVal Control As System.Windows.Forms.Control, _
                        ByVal ImgPath As String, _
                        ByVal ImgOverPath As String, _
                        ByVal ImgDisabledPath As String, _
                        ByVal ImgMouseDownPath As String, _
                        ByVal ImgButtonSelectedPath As String, _
                        ByVal ButtonIconOnly As Boolean)
            Dim bmSkin As System.Drawing.Bitmap
            ' Checks the base type's name, so only a form whose class derives directly from Form
            ' gets its background set; a plain Form or a deeper subclass falls through.
            Dim sObjectType As String = Control.GetType.BaseType.Name

            If sObjectType = GetType(Form).Name Then
                'This is a form so apply the background image
                With CType(Control, Form)
                    .BackgroundImage = New System.Drawing.Bitmap(ImgPath)
                End With
            End If

            ' We now know the object type - That part made the switch statement a little easier :)
            sObjectType = Control.GetType.Name
            ' Types are matched by simple name only, so a subclass of Panel or PictureBox matches
            ' none of the cases and gets no image.
            Select Case sObjectType
                Case GetType(Panel).Name
                    With CType(Control, Panel)
                        ' A transparent back colour lets the parent's background show through the
                        ' image's clear areas.
                        .BackgroundImage = New System.Drawing.Bitmap(ImgPath)
                        .BackColor = Color.Transparent
                    End With

                Case GetType(PictureBox).Name
                    With CType(Control, PictureBox)
                        .Image = New System.Drawing.Bitmap(ImgPath)
                    End With

                Case GetType(QUASAVIO.Objects.UserControls.QUASAVIOPictureOver).Name
                    With CType(Control, QUASAVIO.Objects.UserControls.QUASAVIOPictureOver)
                        .Image = New System.Drawing.Bitmap(ImgPath)
                        .BackColor = Color.Transparent
                        If ImgOverPath <> String.Empty Then .ImageOver = New System.Drawing.Bitmap(ImgOverPath)
                        If ImgMouseDownPath <> String.Empty Then .ImageMouseDown = New System.Drawing.Bitmap(ImgMouseDownPath)
                        If ImgDisabledPath <> String.Empty Then .ImageDisabled = New System.Drawing.Bitmap(ImgDisabledPath)
                    End With

                Case GetType(QUASAVIO.Objects.UserControls.QUASAVIOTrackbar).Name
                    ' The trackbar is switched to a plain look with no tick marks and a
                    ' zero-thickness track, so only the skinned thumb image is seen.
                    With CType(Control, QUASAVIO.Objects.UserControls.QUASAVIOTrackbar)
                        .ViewStyle = 1 'Modern View
                        .UseAppStyling = False
                        .UseOsThemes = Infragistics.Win.DefaultableBoolean.False
                        .TickmarkSettingsMajor.Visible = Infragistics.Win.DefaultableBoolean.False
                        .TickmarkSettingsMinor.Visible = Infragistics.Win.DefaultableBoolean.False
                        .TrackThickness = 0
                        'Set the thumb
                        .ThumbAppearance.Image = New System.Drawing.Bitmap(ImgPath)
                        .ThumbAppearance.BackColor = Color.Transparent
                        'Set hover and press are the same thing for our apps
                        If ImgOverPath <> String.Empty Then
                            ' The over image serves both hover and pressed states; a mouse-down
                            ' image, if present, then replaces the pressed one.
                            .ThumbHotTrackAppearance.Image = New System.Drawing.Bitmap(ImgOverPath)
                            .ThumbHotTrackAppearance.BackColor = Color.Transparent
                            .ThumbPressedAppearance.Image = New System.Drawing.Bitmap(ImgOverPath)
                            .ThumbPressedAppearance.BackColor = Color.Transparent
                        End If
                        If ImgMouseDownPath <> String.Empty Then
                            ' Disposes the pressed bitmap before replacing it; if no over image
                            ' was given, this disposes whatever pressed image the control already
                            ' had.
                            If .ThumbPressedAppearance.Image IsNot Nothing Then .ThumbPressedAppearance.Image.Dispose()
                            .ThumbPressedAppearance.Image = New System.Drawing.Bitmap(ImgMouseDownPath)
                            .ThumbPressedAppearance.BackColor = Color.Transparent
                        End If
                        'Set the disabled image
                        If ImgDisabledPath <> String.Empty Then
                            .ImageDisabled = New System.Drawing.Bitmap(ImgDisabledPath)
                            .RefreshEnabled()
                        End If
                    End With

                Case GetType(QUASAVIO.Objects.UserControls.HTFRVUMeterSkinnable).Name
                    With CType(Control, QUASAVIO.Objects.UserControls.HTFRVUMeterSkinnable)
                        .BackgroundImage = New System.Drawing.Bitmap(ImgPath)

                        'Now that we have laid the background image down let the control handle offsetting things for itself
                    End With

                ' Both names are cast to QUASAVIOButton, so QUASAVIOButtonEnabledRestricted must be
                ' a QUASAVIOButton.
                Case GetType(QUASAVIO.Objects.UserControls.QUASAVIOButton).Name, _
                     GetType(QUASAVIO.Objects.UserControls.QUASAVIOButtonEnabledRestricted).Name
                    'We set the border color to transparent and the background color to transparent
                    'Then set the image of the button to image path
                    With CType(Control, QUASAVIO.Objects.UserControls.QUASAVIOButton)
                        ' Icon-only buttons keep their normal look and show the skin as the
                        ' button's image, sized to the bitmap, with a 40-pixel left margin;
                        ' otherwise the bitmap becomes the whole flat, borderless background and
                        ' the button is resized to it.
                        If ButtonIconOnly = True Then
                            bmSkin = New System.Drawing.Bitmap(ImgPath)
                            .Appearance.Image = bmSkin
                            .ImageSize = bmSkin.Size
                            .Margin = New System.Windows.Forms.Padding(40, .Margin.Top, .Margin.Right, .Margin.Bottom)
                            If ImgOverPath <> String.Empty Then
                                ' The same bitmap object is shared by the hot-track and pressed
                                ' appearances; a mouse-down image then replaces only the pressed
                                ' one.
                                bmSkin = New System.Drawing.Bitmap(ImgOverPath)
                                .HotTrackAppearance.Image = bmSkin
                                .PressedAppearance.Image = bmSkin
                                .UseHotTracking = Infragistics.Win.DefaultableBoolean.True
                            End If
                            If ImgMouseDownPath <> String.Empty Then
                                bmSkin = New System.Drawing.Bitmap(ImgMouseDownPath)
                                .PressedAppearance.Image = bmSkin
                            End If
                            If ImgButtonSelectedPath <> String.Empty Then
                                bmSkin = New System.Drawing.Bitmap(ImgButtonSelectedPath)
                                .SelectedImage = bmSkin
                            End If
                        Else
                            .UseOsThemes = Infragistics.Win.DefaultableBoolean.False
                            .UseAppStyling = False
                            .Appearance.BorderColor = Color.Transparent
                            .Appearance.BorderColor2 = Color.Transparent
                            .Appearance.BackColor = Color.Transparent
                            .ShowFocusRect = False
                            .ShowOutline = False
                            .ButtonStyle = Infragistics.Win.UIElementButtonStyle.Flat
                            ' Clears any foreground image so only the background bitmap is drawn.
                            .Appearance.Image = Nothing
                            bmSkin = New System.Drawing.Bitmap(ImgPath)
                            .Appearance.ImageBackground = bmSkin
                            ' The button takes the bitmap's pixel size, so a 120x40 image gives a
                            ' 120x40 button.
                            .Width = bmSkin.Width
                            .Height = bmSkin.Height
                            If ImgOverPath <> String.Empty Then
                                bmSkin = New System.Drawing.Bitmap(ImgOverPath)
                                .HotTrackAppearance.ImageBackground = bmSkin
                                .PressedAppearance.ImageBackground = bmSkin
                                .UseHotTracking = Infragistics.Win.DefaultableBoolean.True
                            End If
                            If ImgMouseDownPath <> String.Empty Then
                                bmSkin = New System.Drawing.Bitmap(ImgMouseDownPath)
                                .PressedAppearance.ImageBackground = bmSkin
                            End If
                            If ImgButtonSelectedPath <> String.Empty Then
                                bmSkin = New System.Drawing.Bitmap(ImgButtonSelectedPath)
                                .SelectedBackgroundImage = bmSkin
                            End If
                            If ImgDisabledPath <> String.Empty Then
                                bmSkin = New System.Drawing.Bitmap(ImgDisabledPath)
                                ' Only this branch applies a disabled image; icon-only buttons
                                ' ignore ImgDisabledPath.
                                .Appearance.ImageBackgroundDisabled = bmSkin
                            End If
                        End If
                    End With

            End Select
        End Sub

        'Will find the first control within the parent controls for the matching control name
        Private Shared Function FindControlInParent(ByVal ParentControls As System.Windows.Forms.Control.ControlCollection, ByVal ControlName As String) As System.Windows.Forms.Control
            ' Depth-first: each child is compared, then its whole subtree is searched before the
            ' next sibling, so with duplicate names the first in that order is returned.
            Dim FoundControl As System.Windows.Forms.Control = Nothing
            For Each cn As System.Windows.Forms.Control In ParentControls
                ' Trim and UCase make the match ignore case and surrounding spaces, so "  btnPlay
                ' " matches "BTNPLAY".
                If Trim(UCase(cn.Name)) = Trim(UCase(ControlName)) Then
                    ' We found the control!
                    FoundControl = cn
                Else
                    ' A miss leaves FoundControl as Nothing, which the check below passes over, so
                    ' the loop moves on to the next sibling.
                    FoundControl = FindControlInParent(cn.Controls, ControlName)
                End If
                If FoundControl IsNot Nothing Then
                    Return FoundControl
                End If
            Next
            ' Nothing when no descendant matches; an empty collection returns Nothing at once.
            Return FoundControl
        End Function
    End Class
End Namespace
