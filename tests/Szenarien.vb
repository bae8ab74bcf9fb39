''' <summary>One scenario a job, run by the Treiber inside the program.</summary>
Public Module Szenarien
    Private ReadOnly Property Deck As FrmDeck
        Get
            Return Global.Etiketten.My.MyProject.Forms.FrmDeck
        End Get
    End Property

    ''' <summary>Ein Feld des Etiketts nach seinem Namen.</summary>
    Public Function Feld(ByVal Name As String) As Control
        Return Deck.pbBack.Controls(Name)
    End Function

    Public Sub J01_Start()
        Assert.Equal("Adressetikett", aktAufkl)
        Assert.Equal(2, Deck.CBEtiketten.Items.Count)
        Assert.Equal("Max Mustermann", Feld("EmpfName").Text)
        Assert.Equal("Hauptstraße 1", Feld("AbsStraße").Text)
        Assert.IsType(GetType(Label), Feld("Linie--"))
        Assert.NotNull(CType(Feld("Bild (muster.png)"), PictureBox).Image)
        Assert.Equal(24, Deck.GBButtons.Controls.Count)
        Assert.Equal(5, Deck.DGVAdressen.Rows.Count)
        Assert.Contains("firma.png", Deck.LogoListBox.Items.Cast(Of String))
        Assert.Contains("umschlag.png", Deck.lstBilder.Items.Cast(Of String))
        Assert.Equal("PDF", Deck.DGVDrucker.Item(0, 0).Value)
        Assert.Contains("Custom", Deck.CBDruckqualität.Items.Cast(Of String))
        Assert.Empty(Dialoge.Meldungen)
    End Sub
End Module
