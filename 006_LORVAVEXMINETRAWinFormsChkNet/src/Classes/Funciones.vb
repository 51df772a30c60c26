' Builds DevExpress image combo box editors that turn stored status numbers into icons for three
' kinds of state: process progress, license state and product update state. Each group has three
' steps. An image function loads icons from embedded resources in a fixed order. An item function
' pairs a description and a value with an index into that image list. A repository function joins
' the two and can hide the text so only the icon shows. The enums hold the values the items carry,
' so a bound cell with one of those values shows the matching icon.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace Classes
	Public Class Funciones

#Region "Imagenes para Vista"
		''' <summary>
		''' The order of AddImage calls sets the indexes: 0 wait, 1 download, 2 accept, 3 cancel.
		''' GetStatusImageComboBoxItem refers to icons by these indexes.
		''' </summary>
		Public Shared Function GetStatusImages() As ImageCollection
			Try
				Dim imageCollection1 As ImageCollection = New ImageCollection()
				imageCollection1.AddImage(My.Resources.wait_16px)
				imageCollection1.AddImage(My.Resources.download_16px)
				imageCollection1.AddImage(My.Resources.accept_16px)
				imageCollection1.AddImage(My.Resources.cancel_16px)
				Return imageCollection1
			Catch ex As Exception
				Throw New Exception($"GetTaskImages: {ex.Message}")
			End Try
		End Function
		''' <summary>
		''' A new image list and new items are built on each call, so editors returned by separate
		''' calls share no objects.
		''' </summary>
		Public Shared Function GetStatusRepositoryItemImageComboBox(ShowDescription As Boolean) As RepositoryItemImageComboBox
			Try
				Dim imageCollection1 = GetStatusImages()
				Dim repositoryItem As RepositoryItemImageComboBox = New RepositoryItemImageComboBox() With {
				.AutoHeight = False,
				.LargeImages = imageCollection1,
				.SmallImages = imageCollection1
			}
				repositoryItem.Items.AddRange(GetStatusImageComboBoxItem())
				' With descriptions hidden, the glyph is centered and each item's text is blanked.
				' The value-to-icon mapping stays the same, so the cell shows only the icon.
				If ShowDescription = False Then
					repositoryItem.GlyphAlignment = HorzAlignment.Center
					For Each imageComboBoxItem1 As DevExpress.XtraEditors.Controls.ImageComboBoxItem In repositoryItem.Items
						imageComboBoxItem1.Description = String.Empty
					Next
				End If

				Return repositoryItem
			Catch ex As Exception
				Throw
			End Try
		End Function
		Public Shared Function GetStatusImageComboBoxItem() As DevExpress.XtraEditors.Controls.ImageComboBoxItem()
			' If building the array fails, a warning box is shown and Nothing is returned instead
			' of throwing.
			Dim imageComboBoxItems As ImageComboBoxItem() = Nothing
			Try
				' Each item's value equals its image index (0 to 3), matching the StatusProcess
				' enum. For example, a value of 2 shows the accept icon.
				imageComboBoxItems = {
				New ImageComboBoxItem("Processando...", 0, 0),
				New ImageComboBoxItem("Descargando...", 1, 1),
				New ImageComboBoxItem("Completado", 2, 2),
				New ImageComboBoxItem("Error", 3, 3)}
			Catch ex As Exception
				MessageBox.Show($"GetStatusImageComboBoxItem: {ex.Message}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
			End Try
			Return imageComboBoxItems
		End Function


		''' <summary>
		''' Indexes: 0 accept, 1 warning, 2 error.
		''' </summary>
		Public Shared Function GetStatusLicenseImages() As ImageCollection
			Try
				Dim imageCollection1 As ImageCollection = New ImageCollection()
				imageCollection1.AddImage(My.Resources.accept_16px)
				imageCollection1.AddImage(My.Resources.warning_16px)
				imageCollection1.AddImage(My.Resources.error_16px)
				Return imageCollection1
			Catch ex As Exception
				Throw New Exception($"GetStatusLicenseImages: {ex.Message}")
			End Try
		End Function
		Public Shared Function GetStatusLicenseRepositoryItemImageComboBox(ShowDescription As Boolean, Plural As Boolean) As RepositoryItemImageComboBox
			Try
				Dim imageCollection1 = GetStatusLicenseImages()
				Dim repositoryItem As RepositoryItemImageComboBox = New RepositoryItemImageComboBox() With {
				.AutoHeight = False,
				.LargeImages = imageCollection1,
				.SmallImages = imageCollection1
			}
				' Plural is passed through and only changes the descriptions.
				repositoryItem.Items.AddRange(GetStatusLicenseImageComboBoxItem(Plural))
				If ShowDescription = False Then
					repositoryItem.GlyphAlignment = HorzAlignment.Center
					For Each imageComboBoxItem1 As DevExpress.XtraEditors.Controls.ImageComboBoxItem In repositoryItem.Items
						imageComboBoxItem1.Description = String.Empty
					Next
				End If

				Return repositoryItem
			Catch ex As Exception
				Throw
			End Try
		End Function
		Public Shared Function GetStatusLicenseImageComboBoxItem(Plural As Boolean) As DevExpress.XtraEditors.Controls.ImageComboBoxItem()
			Dim imageComboBoxItems As ImageComboBoxItem() = Nothing
			Try
				' Here values and image indexes differ by one. Value 1 (Activated) shows image 0
				' (accept), value 2 shows image 1 (warning), and value 3 (Expired) shows image 2
				' (error).
				imageComboBoxItems = {
				New ImageComboBoxItem(If(Plural, "Activas", "Activa"), 1, 0),
				New ImageComboBoxItem(If(Plural, "Alguno proximo a expirar", "Proximo a expirar"), 2, 1),
				New ImageComboBoxItem(If(Plural, "Alguno a expirado", "Expirada"), 3, 2)}
			Catch ex As Exception
				MessageBox.Show($"GetStatusImageComboBoxItem: {ex.Message}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
			End Try
			Return imageComboBoxItems
		End Function
		''' <summary>
		''' These numbers match the item values, not the image indexes.
		''' </summary>
		Public Enum StatusLicenseProduct
			Activated = 1
			NearExpired = 2
			Expired = 3
		End Enum

		Public Enum StatusProcess
			Processing = 0
			Downloading = 1
			Success = 2
			Fail = 3
		End Enum


		''' <summary>
		''' Indexes: 0 minus, 1 wait, 2 accept, 3 error, 4 info. The product items reference only 2
		''' and 4.
		''' </summary>
		Public Shared Function GetStatusProductImages() As ImageCollection
			Try
				Dim imageCollection1 As ImageCollection = New ImageCollection()
				imageCollection1.AddImage(My.Resources.minus_16px)
				imageCollection1.AddImage(My.Resources.wait_16px)
				imageCollection1.AddImage(My.Resources.accept_16px)
				imageCollection1.AddImage(My.Resources.error_16px)
				imageCollection1.AddImage(My.Resources.info_16px)
				Return imageCollection1
			Catch ex As Exception
				Throw New Exception($"GetStatusLicenseImages: {ex.Message}")
			End Try
		End Function
		Public Shared Function GetStatusProductRepositoryItemImageComboBox(ShowDescription As Boolean, Plural As Boolean) As RepositoryItemImageComboBox
			Try
				Dim imageCollection1 = GetStatusProductImages()
				Dim repositoryItem As RepositoryItemImageComboBox = New RepositoryItemImageComboBox() With {
				.AutoHeight = False,
				.LargeImages = imageCollection1,
				.SmallImages = imageCollection1
			}
				repositoryItem.Items.AddRange(GetStatusProductImageComboBoxItem(Plural))
				If ShowDescription = False Then
					repositoryItem.GlyphAlignment = HorzAlignment.Center
					For Each imageComboBoxItem1 As DevExpress.XtraEditors.Controls.ImageComboBoxItem In repositoryItem.Items
						imageComboBoxItem1.Description = String.Empty
					Next
				End If

				Return repositoryItem
			Catch ex As Exception
				Throw
			End Try
		End Function
		Public Shared Function GetStatusProductImageComboBoxItem(Plural As Boolean) As DevExpress.XtraEditors.Controls.ImageComboBoxItem()
			Dim imageComboBoxItems As ImageComboBoxItem() = Nothing
			Try
				' Value and image index are the same: 2 shows the accept icon and 4 shows the info
				' icon. Plural picks the wording used for summary rows.
				imageComboBoxItems = {
				New ImageComboBoxItem(If(Plural, "Productos Actualizados", "Actualizado"), 2, 2),
				New ImageComboBoxItem(If(Plural, "Actualizaciones Disponibles", "Actualización Disponible"), 4, 4)
			 }
			Catch ex As Exception
				MessageBox.Show($"GetStatusImageComboBoxItem: {ex.Message}", "Información", MessageBoxButtons.OK, MessageBoxIcon.Warning)
			End Try
			Return imageComboBoxItems
		End Function
		''' <summary>
		''' The values 2 and 4 are the indexes into GetStatusProductImages, so they must change if
		''' that image order changes.
		''' </summary>
		Public Enum StatusProduct
			Updated = 2
			UpdateAvailable = 4
		End Enum
#End Region

	End Class
End Namespace
