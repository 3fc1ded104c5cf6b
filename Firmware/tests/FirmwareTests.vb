Imports System.Reflection
Imports Xunit

Public Class FirmwareTests

    Private Shared Function Releases() As IFirmware()
        Return New IFirmware() {New Firmware1010, New Firmware10103Dane, New Firmware2001, New Firmware2002, _
                                New Firmware20031, New Firmware20032, New Firmware20032b}
    End Function

    ''' <summary>
    ''' Every number that any getter returns, those outside IFirmware included, is a picture of the
    ''' release; the text-coloured and misc tables are parts of it, and misc holds none of the
    ''' numbers that the screen element getters return.
    ''' </summary>
    <Fact>
    Public Sub EveryGetterReturnsNumbersOfItsRelease()
        For Each fw As IFirmware In Releases()
            Dim numbers As New HashSet(Of Integer)(fw.GetNumbers)
            Assert.Equal(fw.GetNumbers.Length, numbers.Count)
            Dim elements As New HashSet(Of Integer)
            For Each method As MethodInfo In fw.GetType.GetMethods(BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly)
                If Not method.Name.StartsWith("Get") OrElse method.GetParameters.Length > 0 Then Continue For
                Dim value As Object = method.Invoke(fw, Nothing)
                Dim values As Integer() = If(TypeOf value Is Integer, New Integer() {CInt(value)}, TryCast(value, Integer()))
                If values Is Nothing Then Continue For
                For Each nb As Integer In values
                    Assert.True(numbers.Contains(nb), fw.ToString & " " & method.Name & " returns " & nb)
                Next
                If method.Name.StartsWith("GetImage") OrElse method.Name.StartsWith("GetBootImage") Then elements.UnionWith(values)
            Next
            Assert.Subset(numbers, New HashSet(Of Integer)(fw.GetNumbersTextColored))
            Assert.Subset(numbers, New HashSet(Of Integer)(fw.GetMisc))
            Assert.Empty(elements.Intersect(fw.GetMisc))
        Next
    End Sub

    ''' <summary>
    ''' The stereo picture follows the last frequency picture, and the text-coloured table has no
    ''' unfilled slot: picture 0 is a boot picture, never recoloured.
    ''' </summary>
    <Fact>
    Public Sub StereoAndTextColouredNumbersAreTheScreensPictures()
        For Each fw As IFirmware In Releases()
            Assert.Equal(fw.GetImageFrequencyNumbers.Last + 1, fw.GetImageStereoNumber)
            Assert.DoesNotContain(0, fw.GetNumbersTextColored)
        Next
    End Sub

End Class
