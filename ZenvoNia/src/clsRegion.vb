' Holds a named screen region as whole-number percentages of a surrounding area and turns it into
' a pixel rectangle for any given size. ToStringForSave and LoadFromString form a round trip
' through one '*'-separated string with the field order name, height, width, top, left. That order
' differs from the property order, so both methods must change together.
Option Compare Text
Public Class clsRegion

#If Not CONFIG = "Minimal" Then
	Private InternalRegionName As String

	Private InternalLeftPercent As Integer
	Private InternalTopPercent As Integer
	Private InternalWidthPercent As Integer
	Private InternalHeightPercent As Integer

	Public Property RegionName() As String
		Get
			Return InternalRegionName
		End Get
		Set(ByVal PassedRegionName As String)
			InternalRegionName = PassedRegionName
		End Set
	End Property

	Public Property LeftPercent() As Integer
		Get
			Return InternalLeftPercent
		End Get
		Set(ByVal PassedLeft As Integer)
			InternalLeftPercent = PassedLeft
		End Set
	End Property

	Public Property TopPercent() As Integer
		Get
			Return InternalTopPercent
		End Get
		Set(ByVal PassedTop As Integer)
			InternalTopPercent = PassedTop
		End Set
	End Property

	Public Property WidthPercent() As Integer
		Get
			Return InternalWidthPercent
		End Get
		Set(ByVal PassedWidth As Integer)
			InternalWidthPercent = PassedWidth
		End Set
	End Property

	Public Property HeightPercent() As Integer
		Get
			Return InternalHeightPercent
		End Get
		Set(ByVal PassedHeight As Integer)
			InternalHeightPercent = PassedHeight
		End Set
	End Property

	''' <summary>
	''' Each edge scales along its own axis: 1920×1080 with left 25, top 10, width 50 and height 80
	''' gives (480, 108, 960, 864). CInt rounds halves to even.
	''' </summary>
	Friend Function ToRectangle(ByVal PassedWidth As Integer, ByVal PassedHeight As Integer) As Rectangle
		Dim IntH As Integer
		Dim IntW As Integer
		Dim IntL As Integer
		Dim IntT As Integer
		Dim R As Rectangle

		IntH = CInt(PassedHeight * (HeightPercent / 100))
		IntW = CInt(PassedWidth * (WidthPercent / 100))
		IntT = CInt(PassedHeight * (TopPercent / 100))
		IntL = CInt(PassedWidth * (LeftPercent / 100))

		R = New Rectangle(IntL, IntT, IntW, IntH)

		Return R
	End Function

	Friend Function ToStringForSave() As String
		Return InternalRegionName & "*" & InternalHeightPercent.ToString & "*" & _
				InternalWidthPercent.ToString & "*" & InternalTopPercent.ToString & "*" & _
				InternalLeftPercent.ToString
	End Function

	''' <summary>
	''' Needs at least five fields with numeric values after the name, or it throws. A name
	''' containing '*' shifts every later field.
	''' </summary>
	Friend Sub LoadFromString(ByVal PassedString As String)
		Dim Values() As String = Split(PassedString, "*")

		InternalRegionName = Values(0)

		InternalHeightPercent = CInt(Values(1))
		InternalWidthPercent = CInt(Values(2))
		InternalTopPercent = CInt(Values(3))
		InternalLeftPercent = CInt(Values(4))
	End Sub
#End If
End Class
