' Lets the user pick a region and a language from two linked combo boxes and stores the choice in
' the shared DalvirixGlobals.Current settings. A caller runs Initialize, which fills the region
' list, preselects the saved values and fills the matching language list, then shows the form
' modally. Changing the region refills the language list through the change handler. OK saves
' region, language and the Latin America flag, resets units when the region changes, and returns
' DialogResult.OK; Cancel or an unchanged choice returns DialogResult.Cancel.
Imports Aldenor.Windows.Forms
Imports Aldenor.Dalvirix.DalvirixTextTranslations

Public Class frmSelectRegionLanguage

	''' <summary>
	''' Load form.
	''' </summary>
	''' <param name="boolAllowCancel"></param>
	Public Sub Initialize(ByVal boolAllowCancel As Boolean)
		LoadTextTranslationsForControl(Me, "")
		If Not boolAllowCancel Then
			' With Cancel hidden, OK moves into its place so the button row has no gap.
			btnOK.Left = btnCancel.Left
			btnCancel.Visible = False
		End If
		btnLanguageExporter.Visible = DalvirixGlobals.Current.DeveloperMode

		cbxRegion.Items.Add(New SwListBoxItem("Americas", DalvirixRegion.AM))
        ' Latin America carries the same AM value as Americas, so only its display text tells the
        ' two apart, which btnOK_Click relies on.
        If DalvirixGlobals.Current.DeveloperMode Then cbxRegion.Items.Add(New SwListBoxItem("Latin America", DalvirixRegion.AM))
        If DalvirixGlobals.Current.DeveloperMode Then cbxRegion.Items.Add(New SwListBoxItem("Asia Pacific", DalvirixRegion.AP))
		' A saved region that only developer mode lists, with developer mode now off, leaves Americas selected.
		cbxRegion.SelectedIndex = 0

		Select Case DalvirixGlobals.Current.Region
			Case DalvirixRegion.Undefined : cbxRegion.SelectedIndex = 0
			Case Else
				' A lookup by value cannot reach Latin America because it shares AM with Americas,
				' so the saved IncludeLaParts flag picks it by index.
				If DalvirixGlobals.Current.IncludeLaParts AndAlso DalvirixGlobals.Current.DeveloperMode Then
					' Index 1 is the Latin America entry, which only developer mode adds.
					cbxRegion.SelectedIndex = 1
				Else
					SwComboBox.SelectSwListBoxItemIntegerValue(cbxRegion, DalvirixGlobals.Current.Region)
				End If
		End Select

		' Called directly as well as through the region change event, so the language list fits
		' the final region even when setting the index raised no change.
		PopulateLanguageComboBox()
		Select Case DalvirixGlobals.Current.Language
			Case DalvirixLanguage.Undefined : cbxLanguage.SelectedIndex = 0
			Case Else : SwComboBox.SelectSwListBoxItemIntegerValue(cbxLanguage, DalvirixGlobals.Current.Language)
		End Select
	End Sub

	''' <summary>
	''' Fill language combo based on current region.
	''' </summary>
	Private Sub PopulateLanguageComboBox()
		' AM, which includes Latin America, lists four languages plus Development in developer
		' mode, and AP lists three. Selecting the first entry means each region change resets the
		' language to English.
		Dim currentRegion As DalvirixRegion
		cbxLanguage.Items.Clear()
		currentRegion = CType(SwComboBox.GetSelectedSwListBoxItemIntegerValue(Me.cbxRegion), DalvirixRegion)
		Select Case currentRegion
			Case DalvirixRegion.AM
				cbxLanguage.Items.Add(New SwListBoxItem("English", DalvirixLanguage.en))
				cbxLanguage.Items.Add(New SwListBoxItem("Espanol", DalvirixLanguage.es))
				cbxLanguage.Items.Add(New SwListBoxItem("Française", DalvirixLanguage.fr))
				cbxLanguage.Items.Add(New SwListBoxItem("Português", DalvirixLanguage.pt))
				If DalvirixGlobals.Current.DeveloperMode Then
					cbxLanguage.Items.Add(New SwListBoxItem("Development", DalvirixLanguage.dev))
				End If
			Case DalvirixRegion.AP
				cbxLanguage.Items.Add(New SwListBoxItem("English", DalvirixLanguage.en))
				cbxLanguage.Items.Add(New SwListBoxItem("Simplified Chinese", DalvirixLanguage.cn))
				cbxLanguage.Items.Add(New SwListBoxItem("Traditional Chinese", DalvirixLanguage.zh))
		End Select
		cbxLanguage.SelectedIndex = 0
	End Sub

	''' <summary>
	''' Cancel button clicked.
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
		Me.DialogResult = DialogResult.Cancel
		Me.Hide()
	End Sub

	''' <summary>
	''' OK button clicked.
	''' </summary>
	''' <param name="sender"></param>
	''' <param name="e"></param>
	Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
		Dim selectedRegion As SwListBoxItem
		Dim regionNew As DalvirixRegion, regionCurrent As DalvirixRegion
		Dim languageNew As DalvirixLanguage, boolLaParts As Boolean
		selectedRegion = CType(cbxRegion.SelectedItem, SwListBoxItem)
		regionNew = CType(selectedRegion.ValueInteger, DalvirixRegion)
		languageNew = CType(SwComboBox.GetSelectedSwListBoxItemIntegerValue(Me.cbxLanguage), DalvirixLanguage)
        ' The display text is the only way to recognise Latin America, because its value is AM.
        boolLaParts = (selectedRegion.DisplayText = "Latin America")
        ' All three must match, so switching only between Americas and Latin America still counts
        ' as a change.
        If regionNew = DalvirixGlobals.Current.Region AndAlso
            languageNew = DalvirixGlobals.Current.Language AndAlso
            DalvirixGlobals.Current.IncludeLaParts = boolLaParts Then
            'nothing has changed.
            Me.DialogResult = DialogResult.Cancel
            Me.Hide()
            Exit Sub
        End If
        ' Captured before the settings are overwritten, so the unit check compares against the
        ' previous region.
        regionCurrent = DalvirixGlobals.Current.Region

        DalvirixGlobals.Current.Region = CType(SwComboBox.GetSelectedSwListBoxItemIntegerValue(Me.cbxRegion), DalvirixRegion)
        DalvirixGlobals.Current.Language = CType(SwComboBox.GetSelectedSwListBoxItemIntegerValue(Me.cbxLanguage), DalvirixLanguage)
        DalvirixGlobals.Current.SetLaParts(boolLaParts)

        'need to set units
        If regionNew <> regionCurrent Then

			' Example: moving from AP to Latin America (AM) saves GPM and psi. Moving between
			' Americas and Latin America changes no units, because both are AM.
			If regionNew = DalvirixRegion.AM Then
				DalvirixGlobals.Current.Units.SaveFlowUnits(FlowWaterUnits.Units.GPM)
				DalvirixGlobals.Current.Units.SavePressureUnits(PressureUnits.Units.psi)
				DalvirixGlobals.Current.Units.LoadUnitsForWin(DalvirixGlobals.Current)
			Else
				DalvirixGlobals.Current.Units.SaveFlowUnits(FlowWaterUnits.Units.m3h)
				DalvirixGlobals.Current.Units.SavePressureUnits(PressureUnits.Units.kPa)
				DalvirixGlobals.Current.Units.LoadUnitsForWin(DalvirixGlobals.Current)
			End If
		End If

		Me.DialogResult = DialogResult.OK
		Me.Hide()
	End Sub


	Private Sub cbxRegion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbxRegion.SelectedIndexChanged
		PopulateLanguageComboBox()
	End Sub

	''' <summary>
	''' Reachable only in developer mode, since Initialize hides this button otherwise.
	''' </summary>
	Private Sub btnLanguageExporter_Click(sender As Object, e As EventArgs) Handles btnLanguageExporter.Click
		Dim languageExporter As frmLanguageExporter
		languageExporter = New frmLanguageExporter
		languageExporter.Initialize()
		languageExporter.ShowDialog()
	End Sub
End Class
