Imports System.IO

Namespace Global.AlneLio.GraphicConverter
	''' <summary>Turns image bytes stored in the brand database into pictures.</summary>
	Public Class Converter
		''' <summary>Reads the bytes of an image file (PNG, JPEG, BMP, GIF, ...) into a new Bitmap.</summary>
		Public Shared Function ConvertImage(ByVal imageData As Byte()) As Bitmap
			' The Bitmap is copied so that it does not depend on the stream after it is closed.
			Using ms As New MemoryStream(imageData), img As Image = Image.FromStream(ms)
				Return New Bitmap(img)
			End Using
		End Function
	End Class
End Namespace
