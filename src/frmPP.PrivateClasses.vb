' Pairs display text with an arbitrary data object in two identical private classes, and numbers
' thirteen bodies from 1 in an enum.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System

Partial Public Class frmPP
    Inherits System.Windows.Forms.Form

#Region " Private classes "
    Private Class RasiNames
        Public item As String
        Public itemData As Object
        Public Sub New(ByVal itm As String, ByVal data As Object)
            item = itm
            itemData = data
        End Sub

        ''' <summary>
        ''' ToString returns item, so a list control holding these objects shows only the text.
        ''' </summary>
        Public Overloads Overrides Function ToString() As String
            Return item
        End Function
    End Class

    Private Class PlanetNames
        Public item As String
        Public itemData As Object
        Public Sub New(ByVal itm As String, ByVal data As Object)
            item = itm
            itemData = data
        End Sub
        Public Overloads Overrides Function ToString() As String
            Return item
        End Function
    End Class

    Private Enum enumPlanets
        ''' <summary>
        ''' Starting at 1 puts pluto at 13.
        ''' </summary>
        lagna = 1
        ravi
        chan
        mang
        budh
        guru
        sukr
        sani
        rahu
        ketu
        uran
        nept
        pluto
        ''' <summary>
        ''' This alias equals pluto (13) and adds no fourteenth value, so looping lagna through
        ''' lastPlanet covers all thirteen.
        ''' </summary>
        lastPlanet = pluto
    End Enum
#End Region

End Class
