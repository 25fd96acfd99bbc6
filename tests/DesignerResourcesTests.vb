Imports Quavitix.CERP.LibControls
Imports Xunit

''' <summary>
''' A job that rests on the layout a designer reads from its .resx: the address control switches between its
''' edit fields and its address block by the heights of its table rows.
''' </summary>
Public Class DesignerResourcesTests

    <Fact>
    Public Sub CERPAddress_ToggleView_ShowsTheFieldsOrTheAddressBlock()
        Using a As New CERPAddress
            a.ToggleView(CERPAddress.DisplayTypes.TextFields)
            Assert.True(a.Street.Parent.Height > 0)

            a.ToggleView(CERPAddress.DisplayTypes.AddressBlock)
            Assert.Equal(0, a.Street.Parent.Height)
        End Using
    End Sub

End Class
