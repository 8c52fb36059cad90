' Exposes the feed record's Custom10 field as a Decimal, reading or writing its display, balance
' or data value according to the current _PropertyName mode.
Option Explicit On

Imports System
Imports System.Xml.XPath
Imports System.Xml.XPath.XPathNodeIterator
Imports System.Xml.XPath.XPathNavigator
Imports System.Math
Imports Microsoft.VisualBasic.ControlChars

Friend Partial Class iFeedRec

#Region " Custom10 "

    Public Property Custom10() As Decimal
        Get
            ' fv is typed Object, so the member calls below are late-bound and resolved at run
            ' time.
            Dim fv As Object = _FeedRec("Custom10")
            If _PropertyName = ePropertyName.DispValue Then
                ' Display reads round to the field's own precision, e.g. 3.14159 with Precision 2
                ' gives 3.14.
                Return Math.Round(CDec(fv.DispValue), fv.Precision)

            ElseIf _PropertyName = ePropertyName.BalnValue Then
                Return fv.BalnValue

            Else
                ' Any mode other than display or balance falls through to the data value.
                Return fv.DataValue
            End If
        End Get
        Set(ByVal Value As Decimal)
            If _PropertyName = ePropertyName.DispValue Then
                _FeedRec("Custom10").DispValue = Value

            ElseIf _PropertyName = ePropertyName.BalnValue Then
                _FeedRec("Custom10").BalnValue = Value

            Else
                ' The setter follows the getter's mode choice but stores Value without rounding.
                _FeedRec("Custom10").DataValue = Value
            End If
        End Set
    End Property

#End Region


End Class
