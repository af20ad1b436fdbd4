''' <summary>
''' xUnit tests for the RGB2GBAConverter form. Most tests show the form, type into its text boxes,
''' click a button and read the boxes back, all by control name. The rest call private methods
''' through reflection. Every test disposes its form with Using.
''' </summary>
Public Class RGB2GBAConverterTests

    Private Shared Function Shown() As RGB2GBAConverter
        Dim form As New RGB2GBAConverter()
        form.Show()
        Return form
    End Function

    Private Shared Sub Click(form As Form, button As String)
        ' Controls is searched by control Name; an unknown name gives Nothing, so the click fails
        ' with an exception instead of passing quietly.
        CType(form.Controls(button), Button).PerformClick()
    End Sub

    Private Shared Function Texts(form As Form, ParamArray boxes() As String) As String()
        ' The texts come back in the order the names were given, so they can be compared position
        ' by position with an array literal.
        Return Array.ConvertAll(boxes, Function(box) form.Controls(box).Text)
    End Function

    <Fact>
    Public Sub StartOpensTheWindow()
        ' This checks that the assembly's entry point is declared on the form, so starting the
        ' program opens this window.
        Assert.Equal(GetType(RGB2GBAConverter), GetType(RGB2GBAConverter).Assembly.EntryPoint.DeclaringType)
        Using form = Shown()
            Assert.True(form.Visible)
            Assert.Equal("RGB2GBAConverter", form.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ConvertRgbFillsGbaAndHex()
        Using form = Shown()
            form.Controls("tBR").Text = "255"
            form.Controls("tBG").Text = "128"
            form.Controls("tBB").Text = "0"
            Click(form, "Button1")
            Assert.Equal({"1F02", "FF8000"}, Texts(form, "tBGBA", "tBH"))
        End Using
    End Sub

    <Fact>
    Public Sub ConvertGbaFillsRgbAndHex()
        Using form = Shown()
            form.Controls("tBGBA").Text = "1F02"
            Click(form, "Button2")
            ' Going back from GBA loses precision: red returns as 248, not 255.
            Assert.Equal({"248", "128", "0", "F88000"}, Texts(form, "tBR", "tBG", "tBB", "tBH"))
        End Using
    End Sub

    <Fact>
    Public Sub ConvertHexFillsRgbAndGba()
        Using form = Shown()
            form.Controls("tBH").Text = "FF8000"
            Click(form, "Button3")
            ' The hex value gives the same GBA text, "1F02", as the RGB input 255, 128, 0 did.
            Assert.Equal({"255", "128", "0", "1F02"}, Texts(form, "tBR", "tBG", "tBB", "tBGBA"))
        End Using
    End Sub

    ' Each case takes another branch of the rounding: a plain round up, a carry through three
    ' ones, and 31 that stays 31.
    <Theory>
    <InlineData("00001100", "00010")>
    <InlineData("00111100", "01000")>
    <InlineData("11111111", "11111")>
    Public Sub ShrinkRoundsEightBitsToFive(bits As String, expected As String)
        Using form As New RGB2GBAConverter()
            Assert.Equal(expected, GetType(RGB2GBAConverter).GetMethod("shrink", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {bits}))
        End Using
    End Sub

    ' These messages reach the user through the buttons' Catch, which shows them in a message box.
    <Theory>
    <InlineData("RGB2GBA", "RGB Values must be between 0 and 255", 256, 0, 0)>
    <InlineData("GBA2RGB", "Input must be 4 hex digits", "1F0", 0, 0, 0)>
    <InlineData("GBA2RGB", "One entered digit is not a hex number", "1G00", 0, 0, 0)>
    <InlineData("HEX2RGB", "The Hex-Value must be 6 digits long", "FF80", 0, 0, 0)>
    Public Sub BadInputThrowsItsMessage(method As String, message As String, ParamArray args() As Object)
        Using form As New RGB2GBAConverter()
            Dim conversion = GetType(RGB2GBAConverter).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance)
            ' Reflection wraps an exception thrown inside the method in TargetInvocationException,
            ' so the message is read from InnerException. The args must match the method's
            ' parameter list in count.
            Assert.Equal(message, Assert.Throws(Of TargetInvocationException)(Function() conversion.Invoke(form, args)).InnerException.Message)
        End Using
    End Sub
End Class
