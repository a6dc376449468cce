' Rules of Mobule1 that the sale and the price list rest on, with no database.
<TestFixture>
Public Class ModuleRulesTests

  <Test>
  Public Sub ProveraNaziva_ReplacesLettersFoldsSpacesCutsAndAddsUnit()
    vTipKase = "FP550"
    vDuzinaNaziva = "20"
    Assert.AreEqual("DJak Sir Coko z :kom", ProveraNaziva("  Đak   Šir, ""Čoko"" ž", "kom "))
    ' The cut at vDuzinaNaziva - 5 counts the two letters of a converted Đ; the unit keeps three.
    vDuzinaNaziva = "18"
    Assert.AreEqual("DJak Sir Coko :kom", ProveraNaziva("Đak Šir Čoko ž", "komad"))
    ' GP550 and HCPKasa take the letters as they are.
    vTipKase = "HCPKasa"
    Assert.AreEqual("Čaj, ""x"" :kg", ProveraNaziva("Čaj, ""x""", "kg"))
  End Sub
End Class
