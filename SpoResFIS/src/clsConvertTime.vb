Imports System.Math
Public Class clsConvertTime
  'Diese Klasse enthält Methoden zur Konvertierung von Zeitangaben
  'sämtliche Zeit-Umformungsmethoden geparkt in Klasse clsGoWriteTime

  '****************************************************************
  'Parkplatz Zeitumformungs-Funktionen/Methoden
  '****************************************************************

  'function t2n /rs232/
  'Umwandlung von der Eingabe in die Zahl
  'Benötigt wird nur die Hauptzeiteinheit in Sekunden, deshalb wird der Faktor gleich um 100 erweitert
  'Genauigkeit 1= 1 Sekunde
  'Genauigkeit 10 = 1/10 Sekunden
  'Genauigkeit 100 = 1/100 Sekunde
  'Genauigkeit 1000 = 1/1000 Sekunde
  'Syntax TTN(sTime, 100)
  ''' <summary>
  ''' Die Funktion TTN wandelt einen Zeitstring in eine Sekunden-Zahl
  ''' um. Dabei werden die Hunderstel-Sekunden, wie auch die Minuten zu
  ''' Sekunden.
  ''' </summary>
  ''' <param name="sTime">Zeitstring, z.B. "1152.23" mit Genauigkeit Hunderterstelle</param>
  ''' <param name="iClockPrecision">100 für Hunderterstelle, 10 für Zehnerstelle, 1 für ganze Sekunde und 1000 für 1/1000-Sekunde</param>
  ''' <returns>Sekunden-Zahl, in angegebener Genauigkeit</returns>
  Public Shared Function TTN(ByVal sTime As String, ByVal iClockPrecision As Integer) As Double
    Dim dTime As Double
    ' Separator characters are skipped by fixed position, so any single character may stand there.
    ' Only the listed lengths are parsed; any other length, or a precision other than 1, 10, 100
    ' or 1000, returns 0. Example at 100: "1:52.23" has 7 characters and gives 60 + 52 + 0.23 =
    ' 112.23.
    Select Case iClockPrecision
      Case 1
        If Len(sTime) = 1 Then dTime = Left(sTime, 1)           'Sekunden
        If Len(sTime) = 2 Then dTime = Left(sTime, 2)           'Sekunden
        If Len(sTime) = 4 Then dTime = Left(sTime, 1) * 60 + CDbl(Right(sTime, 2))  'Minuten
        If Len(sTime) = 5 Then dTime = Left(sTime, 2) * 60 + CDbl(Right(sTime, 2))  'Minuten
        If Len(sTime) = 7 Then dTime = Left(sTime, 1) * 3600 + CDbl(Mid(sTime, 3, 2)) * 60 + CDbl(Right(sTime, 2))  'Stunden
        If Len(sTime) = 8 Then dTime = Left(sTime, 2) * 3600 + CDbl(Mid(sTime, 4, 2)) * 60 + CDbl(Right(sTime, 2))   'Stunden

      Case 10
        If Len(sTime) = 3 Then dTime = Left(sTime, 1) + Right(sTime, 1) / 10  'Sekunden
        If Len(sTime) = 4 Then dTime = Left(sTime, 2) + Right(sTime, 1) / 10  'Sekunden
        If Len(sTime) = 6 Then dTime = Left(sTime, 1) * 60 + CDbl(Mid(sTime, 3, 2)) + Right(sTime, 1) / 10  'Minuten
        If Len(sTime) = 7 Then dTime = Left(sTime, 2) * 60 + CDbl(Mid(sTime, 4, 2)) + Right(sTime, 1) / 10  'Minuten
        If Len(sTime) = 9 Then dTime = Left(sTime, 1) * 3600 + CDbl(Mid(sTime, 3, 2)) * 60 + CDbl(Mid(sTime, 6, 2)) + Right(sTime, 1) / 10 'Stunden
        If Len(sTime) = 10 Then dTime = Left(sTime, 2) * 3600 + CDbl(Mid(sTime, 4, 2)) * 60 + CDbl(Mid(sTime, 7, 2)) + Right(sTime, 1) / 10 'Stunden

      Case 100
        If Len(sTime) = 4 Then dTime = Left(sTime, 1) + CDbl(Right(sTime, 2)) / 100   'Sekunden .xx
        If Len(sTime) = 5 Then dTime = Left(sTime, 2) + CDbl(Right(sTime, 2)) / 100   'Sekunden .xx
        If Len(sTime) = 7 Then dTime = Left(sTime, 1) * 60 + CDbl(Mid(sTime, 3, 2)) + CDbl(Right(sTime, 2)) / 100   'Minuten .xx
        If Len(sTime) = 8 Then dTime = Left(sTime, 2) * 60 + CDbl(Mid(sTime, 4, 2)) + CDbl(Right(sTime, 2)) / 100   'Minuten .xx
        If Len(sTime) = 10 Then dTime = Left(sTime, 1) * 3600 + CDbl(Mid(sTime, 3, 2)) * 60 + CDbl(Mid(sTime, 6, 2)) + CDbl(Right(sTime, 2)) / 100    'Stunden .xx
        If Len(sTime) = 11 Then dTime = Left(sTime, 2) * 3600 + CDbl(Mid(sTime, 4, 2)) * 60 + CDbl(Mid(sTime, 7, 2)) + CDbl(Right(sTime, 2)) / 100   'Stunden .xx

        'Zeitgenauigkeit auf 1/1000 Sekunde verbessert
      Case 1000
        If Len(sTime) = 5 Then dTime = Left(sTime, 1) + CDbl(Right(sTime, 3)) / 1000  'Sekunden .xxx
        If Len(sTime) = 6 Then dTime = Left(sTime, 2) + CDbl(Right(sTime, 3)) / 1000  'Sekunden .xxx
        If Len(sTime) = 8 Then dTime = Left(sTime, 1) * 60 + CDbl(Mid(sTime, 3, 2)) + CDbl(Right(sTime, 3)) / 1000  'Minuten .xxx
        If Len(sTime) = 9 Then dTime = Left(sTime, 2) * 60 + CDbl(Mid(sTime, 4, 2)) + CDbl(Right(sTime, 3)) / 1000  'Minuten .xxx
        If Len(sTime) = 11 Then dTime = Left(sTime, 1) * 3600 + CDbl(Mid(sTime, 3, 2)) * 60 + CDbl(Mid(sTime, 6, 2)) + CDbl(Right(sTime, 3)) / 1000 'Stunden .xxx
        If Len(sTime) = 12 Then dTime = Left(sTime, 2) * 3600 + CDbl(Mid(sTime, 4, 2)) * 60 + CDbl(Mid(sTime, 7, 2)) + CDbl(Right(sTime, 3)) / 1000  'Stunden .xxx
    End Select
    TTN = dTime
  End Function

  'function T2A
  ' Zeitkonvertierung: Sekunden --> Anzeige Output =Stunden:minuten.sekunden
  'function t2a /Rs232
  'Wandelt die von der Zeitmessanlage übermittelten Zeit in Sekunden in eine lesbare Ausgabe um
  'Eingabeausdruck  Berechnung in möglichen Eingabeparametern: Sekunden
  'Genauigkeit 1= 1 Sekunden      Allgemeine Ausgabe: xx:yy.zz
  'Genauigkeit 10 = 1/10 Sekunden  max. Ausgabe: hh:mm:ss.x  min. Ausgabe: ss.x
  'Genauigkeit 100 = 1/100 Sekunde (max und min. Ausgabe s.o.)
  'Genauigkeit 1000 = 1/1000 Sekunde (max und min. ausgabe s.o.)
  'Syntax TTS(dTime, iGenauigkeit)
  ''' <summary>
  ''' Die Funktion TTS wandelt Zeitzahlen in eine Sekunden-, Minuten und Stunden-Zeit
  ''' um. Sekunden und Minuten haben immer 2 Stellen vor dem Dezimalpunkt, die hinter
  ''' dem Komma werden je nach Genauigkeitsstufe dazugegeben.
  ''' </summary>
  ''' <param name="dTime">Zeiteingabe, z.B. "1152.23" in Genauigkeit Sekunden und Hunderterstelle</param>
  ''' <param name="iClockPrecision">100 für Hunderterstelle, 10 für Zehnerstelle, 1 für ganze Sekunde und 1000 für 1/1000-Sekunde</param>
  ''' <param name="bFullTime">Wenn True, wird Format 00:00:00.000 übergeben, ansonsten wird alles weggelassen was auf 0 ist, Dezimalsymbol "."</param>
  ''' <returns>String in gewünschter Genaugigkeit , z.B. "19:12.23" in Hunderterstelle</returns>
  Public Shared Function TTS(ByVal dTime As Double, ByVal iClockPrecision As Integer, Optional ByVal bFullTime As Boolean = False) As String
    Dim sHoureZeit As String = ""    'Endgültige Anzeige der Stunden bzw. Minuten
    Dim sStrValue As String = ""    'hohlt den Kommaanteil aus dTime, z.b. .46 bei 57.46 und gibt ihn zur weiteren Verarbeitung weiter

    Dim sHoureZahl As String        'Hilfsvariable für Beseitigung der doppelten oder mehrfachen Nullen vor Stunden, z.B. 00:01:00.000 wird 1:00.000
    Dim sMinZahl As String         'Hilfsvariable zum Bereinigen von Minuten-Nullen
    Dim sSecZahl As String         ' ""                               Sekunden ""


    ' The time is rounded to the clock precision first, so that a fraction rounding up to a whole
    ' second carries into the seconds (2.999999 at precision 100 gives "3.00").
    If iClockPrecision > 1 Then dTime = Int(dTime * iClockPrecision + 0.5) / iClockPrecision

    ' Str puts a leading space before positive numbers, so Trim is needed before the length
    ' checks. Hours are padded to at least two digits.
    sHoureZahl = Trim(Str(Fix(dTime / 3600)))        'Anzahl der Stunden bestimmen
    If Len(sHoureZahl) = 1 Then sHoureZahl = "0" & sHoureZahl   'Stundenanzahl auf 00h festsetzen

    sMinZahl = Trim(Str(Fix((dTime - (Val(sHoureZahl) * 3600)) / 60)))         'Anzahl der Minuten berechnen
    If Len(sMinZahl) = 1 Then sMinZahl = "0" & sMinZahl         'Anzahl der Minuten auf xxm festsetzen

    sSecZahl = Trim(Str(Fix(dTime - (Val(sHoureZahl) * 3600) - (Val(sMinZahl) * 60))))    'Anzahl der Sekunden berechnen

    If Not sMinZahl = "0" And Len(sSecZahl) = 1 Then sSecZahl = "0" & sSecZahl   'Anzahl der Sekunden = Nullen bleiben weg oder xxs

    Select Case iClockPrecision
      Case 1
        sStrValue = ""  'Bei ganzen Sekunden keine Nahkommestellen
      Case 10
        sStrValue = dTime - Fix(dTime)  'Kommaanteil ist Betrag von .mmmmmm
        sStrValue = Int((sStrValue + 0.05) * 10) / 10                        'Kommaanteil Problem gelöst, hoffe ich 18.02.2005
        If Len(sStrValue) = 3 Then sStrValue = Right(sStrValue, 1) Else If Len(sStrValue) = 1 Then sStrValue = "0"
      Case 100
        sStrValue = dTime - Fix(dTime)  'Kommaanteil ist Betrag von .mmmmmm
        ' Adding half a unit before Int rounds to the nearest hundredth rather than cutting off.
        ' This matters because dTime - Fix(dTime) carries floating error: 57.46 does not give
        ' exactly 0.46.
        sStrValue = Int((sStrValue + 0.005) * 100) / 100                      'Kommaanteil Problem gelöst, hoffe ich 18.02.2005
        ' The rounded fraction becomes text such as "0.46", "0.4" or "0". The last two digits are
        ' kept, a single digit gets a trailing zero, and zero becomes "00", so there are always
        ' two places.
        If Len(sStrValue) = 4 Then sStrValue = Right(sStrValue, 2) Else If Len(sStrValue) = 3 Then sStrValue = Right(sStrValue, 1) & "0" Else If Len(sStrValue) = 1 Then sStrValue = "00"
      Case 1000
        sStrValue = dTime - Fix(dTime)  'Kommaanteil ist Betrag von .mmmmmm
        sStrValue = Int((sStrValue + 0.0005) * 1000) / 1000                      'Kommaanteil Problem gelöst, hoffe ich 18.02.2005
        If Len(sStrValue) = 5 Then sStrValue = Right(sStrValue, 3) Else If Len(sStrValue) = 4 Then sStrValue = Right(sStrValue, 2) & "0" Else If Len(sStrValue) = 3 Then sStrValue = Right(sStrValue, 1) & "00" Else If Len(sStrValue) = 1 Then sStrValue = "000"
    End Select

    ' Full format always shows all parts padded and always writes the dot, whatever the precision.
    If bFullTime Then
      'Ausgabe mit Stunden 00: Minuten:00. Sekunden .000
      TTS = sHoureZahl & ":" & sMinZahl & ":" & sSecZahl & "." & sStrValue
      Exit Function
    Else
      'bereinigt immer den größsten Unsinn (nur eine Null vor dem Komma). Keine doppelten Nullen vor den Zeitabschnitten.
      If Not sHoureZahl = "00" Then sHoureZeit = sHoureZahl & ":" & sMinZahl & ":"      'Wenn keine Stunden vorhanden sind, werden alle vorderen Nullen gelöscht
      ' Without hours, the leading minute zero is dropped, so 112.23 at precision 100 gives
      ' "1:52.23". With no minutes either, only seconds remain, for example "5.3".
      If sHoureZahl = "00" And Not sMinZahl = "00" Then
        If Left(sMinZahl, 1) = "0" Then sMinZahl = Right(sMinZahl, 1) 'Vordere Null in Minuten entfernen, da keine Stunden angezeigt
        sHoureZeit = sMinZahl & ":"
      ElseIf sHoureZahl = "00" And sMinZahl = "00" Then
        If Left(sSecZahl, 1) = "0" Then sSecZahl = Right(sSecZahl, 1) 'Vordere Null entfernen, da keine Stunden oder Minuten angezeigt
      End If

      If sStrValue = "" Then
        TTS = sHoureZeit & sSecZahl
      Else
        TTS = sHoureZeit & sSecZahl & "." & sStrValue
      End If
    End If
  End Function

  '**********************************
  'Parkplatz Zeitumformungs-Hilfs-Funktionen/Methoden
  '**********************************

  'Aufgabe: Umwandlung eines Ziffernstrings (z.B. "023948") in einen Zeitstring mit Trennzeichen
  'Die Aufbereitung des Zeitstrings zur Zahl erfolgt in der Funktion TTN
  'Genauigkeit 100 = 1/100 Sekunde
  'Genauigkeit 1000 = 1/1000 Sekunde
  'Syntax: NTS(sZeit, iGenauigkeit)
  Public Shared Function NTS(ByVal sInput As String, ByVal iCLockPrecision As Integer) As String
    Dim sOutput As String = ""

    ' Only precisions 100 and 1000 are formatted; any other precision returns an empty string.
    Select Case iCLockPrecision
      'Zeitgenauigkeit in Hunderterstelle
      Case 100
        ' Output length and separator positions match what TTN parses for the same precision.
        ' Example: "115223" becomes "11:52.23", which TTN reads as 712.23.
        Select Case Len(sInput)
          Case 1
            sOutput = "0.0" + Right(sInput, 3)
          Case 2
            sOutput = "0." + Right(sInput, 3)
          Case 3
            sOutput = Left(sInput, 1) + "." + Right(sInput, 2)
          Case 4
            sOutput = Left(sInput, 2) + "." + Right(sInput, 2)
          Case 5
            sOutput = Left(sInput, 1) + ":" + Mid(sInput, 2, 2) + "." + Right(sInput, 2)
          Case 6
            sOutput = Left(sInput, 2) + ":" + Mid(sInput, 3, 2) + "." + Right(sInput, 2)
          Case 7
            sOutput = Left(sInput, 1) + ":" + Mid(sInput, 2, 2) + "." + Mid(sInput, 4, 2) + "." + Right(sInput, 2)
          Case 8
            sOutput = Left(sInput, 2) + ":" + Mid(sInput, 3, 2) + "." + Mid(sInput, 5, 2) + "." + Right(sInput, 2)
          ' Longer input leaves sOutput empty, which TTN turns into 0.
          Case Is > 8
        End Select

        'Zeitgenauigkeit in Tausenderstelle
      Case 1000
        Select Case Len(sInput)
          Case 1
            sOutput = "0.00" + Right(sInput, 3)
          Case 2
            sOutput = "0.0" + Right(sInput, 3)
          Case 3
            sOutput = "0." + Right(sInput, 3)
          Case 4
            sOutput = Left(sInput, 1) + "." + Right(sInput, 3)
          Case 5
            sOutput = Left(sInput, 2) + "." + Right(sInput, 3)
          Case 6
            sOutput = Left(sInput, 1) + ":" + Mid(sInput, 2, 2) + "." + Right(sInput, 3)
          Case 7
            sOutput = Left(sInput, 2) + ":" + Mid(sInput, 3, 2) + "." + Right(sInput, 3)
          Case 8
            sOutput = Left(sInput, 1) + ":" + Mid(sInput, 2, 2) + "." + Mid(sInput, 4, 2) + "." + Right(sInput, 3)
          Case 9
            sOutput = Left(sInput, 2) + ":" + Mid(sInput, 3, 2) + "." + Mid(sInput, 5, 2) + "." + Right(sInput, 3)
          Case Is > 9
        End Select

    End Select
    NTS = sOutput
  End Function

  'function TimeFactor -TF /rs232/
  'function Tf
  'Zeitformung mit Faktor --> Gibt einen neuen Zeitstring aus
  'Jede Zeit, die hochgerechnet werden soll, wird in die Funktion übergeben. Der Output ist eine Leserliche Zeit in Sekunden oder Minuten für Jugendund Schülerklassen.
  'Die Ausgabe ist immer eine Sekunden-Zahl. Diese wird in der Funktion TTS aufbereitet
  'TF= TTN * FAKTOR  --> TTS
  'Syntax: TmF(sZeit, dFaktor, iGenauigkeit, bDezStellen)
  ''' <summary>
  ''' Die Funktion TmF erweitert einen Zeitstring um einen Faktor.
  ''' Die Zahl die als String-Zeit übergeben wird, wird mit einem
  ''' Zahlenwert multipliziert. 
  ''' </summary>
  ''' <param name="sTime">Zeitstring in der Form "HHMMSS.mm" (100tel) über den Geprd</param>
  ''' <param name="dFactor">Multiplikations-Faktor mit dem der Zeitstring berechnet wird.</param>
  ''' <param name="iClockPrecision">Zeitgenauigkeit der übergebenen Zeit. Genauigkeitsstufen: 1,10,100,1000</param>
  ''' <param name="bDeci">Anzahl der Stellen hinter dem Komma die berechnet werden sollen: Standart: 7</param>
  ''' <returns>String in gewünschter Genaugigkeit , z.B. "19:12.23" in Hunderterstelle</returns>
  Public Shared Function TmF(ByVal sTime As String, ByVal dFactor As Double, ByVal iClockPrecision As Integer, Optional ByVal bDeci As Byte = 7) As String

    Dim dZahl As Double
    Dim dFZahl As Double
    Dim dFactorTen As Double
    Dim dCountTen As Long
    Dim i As Byte
    '**********************************************************************************************************
    'Berechnung des Faktors : die Gesamtanzahl der geforderten Dezilmalstellen wird multipliziert zur Berechnung
    dFactorTen = dFactor
    dZahl = TTN(sTime, iClockPrecision)   'String-Zeit in Zahl oder Sekunden umwandeln

    'Volle Dezimalzahl in long umwandeln (Gesamtzahl der Deziamlstellen ergibt sich aus bDeci + iClockPrecision )
    For i = 1 To bDeci
      dFactorTen = dFactorTen * 10
    Next
    ' The factor is scaled by 10 to the power bDeci and cut to a whole Long, so factor digits
    ' beyond bDeci decimal places are dropped, not rounded.
    dCountTen = CLng(Fix(dFactorTen))
    ' Example: "1:52.23" at precision 100 with factor 0.5 and bDeci 7 gives 112.23 times 5000000,
    ' which is 56.115 after the divisions below.
    dFZahl = dZahl * dCountTen

    'Dezimale Komma zurückfühung auf bDeci Stellen
    For i = 1 To bDeci
      dFZahl = dFZahl / 10
    Next
    ' Digits kept are one fewer than the length of iClockPrecision: 1 gives 0, 10 gives 1, 100
    ' gives 2 and 1000 gives 3. This calls this class's own Round, which takes precedence over
    ' System.Math.Round from the Imports.
    dFZahl = Round(dFZahl, Len(CStr(iClockPrecision)) - 1) 'So könnte man  richitg runden
    TmF = TTS(dFZahl, iClockPrecision, False)
  End Function


  ''' <summary>
  ''' Rounds Number to Deci decimal places by scaling up by powers of 10, cutting, and scaling back
  ''' down.
  ''' </summary>
  Public Shared Function Round(ByVal Number As Double, ByVal Deci As Byte) As Double
    'echte Rundungsfunktion, da die fix Funktion nur ein abschneiden ist
    Dim dI As Long
    For dI = 1 To Deci
      Number = Number * 10
    Next
    ' Adding 0.5 before Fix rounds halves up for non-negative values, for example 5611.5 becomes
    ' 5612, which gives 56.12 for two digits.
    Number = Fix(Number + 0.5)
    For dI = 1 To Deci
      Number = Number / 10
    Next
    Round = Number

  End Function


End Class
