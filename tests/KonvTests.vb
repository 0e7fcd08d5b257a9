' The Konv rules the jobs rest on: NULL and empty text, numbers in text, the "no date" default.
Public Module KonvTests
    Public Sub TestKonvPravila()
        ' NULL read from the database becomes "" / 0 / 1900-01-01, the value the masks compare with.
        Assert.AreEqual("", Konv.ObjVoStr(DBNull.Value), "ObjVoStr(NULL)")
        Assert.AreEqual(0, Konv.ObjVoInt(DBNull.Value), "ObjVoInt(NULL)")
        Assert.AreEqual(0D, Konv.ObjVoDec(Nothing), "ObjVoDec(Nothing)")
        Assert.AreEqual(Convert.ToDateTime("1900-01-01"), Konv.ObjVoDate(DBNull.Value), "ObjVoDate(NULL)")
        Assert.AreEqual(Konv.ObjVoDate(""), Konv.DefDatum, "ObjVoDate(empty) is DefDatum")
        ' Codes held as text go out as numbers; IIf also evaluates ObjVoInt("").
        Assert.AreEqual(12, Konv.ObjVoInt("12"), "ObjVoInt(""12"")")
        Assert.AreEqual(0, Konv.ObjVoInt(""), "ObjVoInt("""")")
        Assert.AreEqual(0, Konv.TxtVoInt("  "), "TxtVoInt(blank)")
        ' An amount written the way NumTextBox writes it reads back the same.
        Assert.AreEqual(1234.5D, Konv.TxtVoDec((1234.5D).ToString("0.00")), "TxtVoDec round trip")
        Assert.AreEqual(1234.5D, Konv.ObjVoDec((1234.5D).ToString("0.00")), "ObjVoDec of text")
        ' A time of day keeps its "hh:mm:ss" text (BazaEvPrisutnost checks it for "00:00").
        Assert.AreEqual("08:30:00", Konv.ObjVoStr(New TimeSpan(8, 30, 0)), "ObjVoStr(TimeSpan)")
    End Sub
End Module
