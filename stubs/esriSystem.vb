' Stand-in for ArcObjects' esriSystem library (ArcObjects can't be had here): arrays, sets, UIDs
' and the classification classes that the plug-in calls, written from its callers.
Namespace ESRI.ArcGIS.esriSystem

    Public Interface IArray
        ReadOnly Property Count() As Integer
        ReadOnly Property Element(ByVal index As Integer) As Object
        Sub Add(ByVal unk As Object)
    End Interface

    Public Class Array
        Implements IArray
        Private ReadOnly items As New List(Of Object)

        Public ReadOnly Property Count() As Integer Implements IArray.Count
            Get
                Return items.Count
            End Get
        End Property

        Public ReadOnly Property Element(ByVal index As Integer) As Object Implements IArray.Element
            Get
                Return items(index)
            End Get
        End Property

        Public Sub Add(ByVal unk As Object) Implements IArray.Add
            items.Add(unk)
        End Sub
    End Class

    Public Class ArrayClass
        Inherits Array
    End Class

    Public Interface ISet
        ReadOnly Property Count() As Integer
        Sub Reset()
        Function [Next]() As Object
    End Interface

    Public Interface IUID
        Property Value() As Object
    End Interface

    Public Class UID
        Implements IUID
        Private m_value As Object
        Public Property Value() As Object Implements IUID.Value
            Get
                Return m_value
            End Get
            Set(ByVal v As Object)
                m_value = v
            End Set
        End Property
    End Class

    Public Class UIDClass
        Inherits UID
    End Class

    Public Interface IClassifyGEN
        Sub Classify(ByVal doubleArrayValues As Object, ByVal longArrayFrequencies As Object, ByRef numClasses As Integer)
        ReadOnly Property ClassBreaks() As Object
        ReadOnly Property ClassID() As UID
    End Interface

    Public Interface IClassify
        Sub SetHistogramData(ByVal doubleArrayValues As Object, ByVal longArrayFrequencies As Object)
        Sub Classify(ByRef numClasses As Integer)
        ReadOnly Property ClassBreaks() As Object
    End Interface

    Public Interface IDeviationInterval
        Property Mean() As Double
        Property StandardDev() As Double
        Property DeviationInterval() As Double
    End Interface

    Public Interface IStatisticsResults
        ReadOnly Property Mean() As Double
        ReadOnly Property StandardDeviation() As Double
    End Interface

    ''' <summary>
    ''' Base of the classifiers: holds the histogram (sorted distinct values and their counts) and
    ''' the breaks, class count + 1 values with the minimum first.
    ''' </summary>
    Public MustInherit Class Classifier
        Implements IClassifyGEN, IClassify
        Protected values() As Double
        Protected counts() As Integer
        Protected breaks() As Double
        Private ReadOnly m_id As String

        Protected Sub New(ByVal clsid As String)
            m_id = clsid
        End Sub

        Public Sub Classify(ByVal doubleArrayValues As Object, ByVal longArrayFrequencies As Object, ByRef numClasses As Integer) Implements IClassifyGEN.Classify
            SetHistogramData(doubleArrayValues, longArrayFrequencies)
            Classify(numClasses)
        End Sub

        Public Sub SetHistogramData(ByVal doubleArrayValues As Object, ByVal longArrayFrequencies As Object) Implements IClassify.SetHistogramData
            Dim n As Integer = doubleArrayValues.Length
            ReDim values(n - 1)
            ReDim counts(n - 1)
            For i As Integer = 0 To n - 1
                values(i) = CDbl(doubleArrayValues(i))
                counts(i) = If(longArrayFrequencies Is Nothing, 1, CInt(longArrayFrequencies(i)))
            Next
            System.Array.Sort(values, counts)
        End Sub

        Public Sub Classify(ByRef numClasses As Integer) Implements IClassify.Classify
            If values Is Nothing OrElse values.Length = 0 Then Throw New InvalidOperationException("No data to classify")
            If numClasses < 1 Then Throw New ArgumentException("numClasses")
            breaks = Compute(numClasses)
            numClasses = breaks.Length - 1
        End Sub

        Protected MustOverride Function Compute(ByVal numClasses As Integer) As Double()

        Public ReadOnly Property ClassBreaks() As Object Implements IClassifyGEN.ClassBreaks, IClassify.ClassBreaks
            Get
                Return breaks
            End Get
        End Property

        Public ReadOnly Property ClassID() As UID Implements IClassifyGEN.ClassID
            Get
                Dim id As New UIDClass
                id.Value = m_id
                Return id
            End Get
        End Property

        ''' <summary>Every value repeated by its count, in order.</summary>
        Protected Function Expanded() As Double()
            Dim all As New List(Of Double)
            For i As Integer = 0 To values.Length - 1
                For c As Integer = 1 To counts(i)
                    all.Add(values(i))
                Next
            Next
            Return all.ToArray()
        End Function
    End Class

    ''' <summary>Breaks at the values that put an equal count of features in each class.</summary>
    Public Class Quantile
        Inherits Classifier
        Public Sub New()
            MyBase.New("{62144BE9-E05E-11D1-AAAE-00C04FA334B3}")
        End Sub
        Protected Overrides Function Compute(ByVal numClasses As Integer) As Double()
            Dim all() As Double = Expanded()
            Dim result As New List(Of Double) From {all(0)}
            For k As Integer = 1 To numClasses
                Dim idx As Integer = Math.Min(all.Length - 1, CInt(Math.Ceiling(k * all.Length / numClasses)) - 1)
                ' A value shared by two class edges makes one class only.
                If all(idx) > result(result.Count - 1) Then result.Add(all(idx))
            Next
            Return result.ToArray()
        End Function
    End Class

    ''' <summary>Breaks that divide the range from minimum to maximum into equal steps.</summary>
    Public Class EqualInterval
        Inherits Classifier
        Public Sub New()
            MyBase.New("{62144BE1-E05E-11D1-AAAE-00C04FA334B3}")
        End Sub
        Protected Overrides Function Compute(ByVal numClasses As Integer) As Double()
            Dim lo As Double = values(0), hi As Double = values(values.Length - 1)
            Dim result(numClasses) As Double
            For k As Integer = 0 To numClasses
                result(k) = lo + (hi - lo) * k / numClasses
            Next
            result(numClasses) = hi
            Return result
        End Function
    End Class

    ''' <summary>Jenks' natural breaks: classes that keep the variance within each class smallest.</summary>
    Public Class NaturalBreaks
        Inherits Classifier
        Public Sub New()
            MyBase.New("{62144BEA-E05E-11D1-AAAE-00C04FA334B3}")
        End Sub
        Protected Overrides Function Compute(ByVal numClasses As Integer) As Double()
            Dim n As Integer = values.Length
            Dim k As Integer = Math.Min(numClasses, n)
            ' Dynamic programming over the distinct values, weighted by their counts.
            Dim lower(n, k) As Integer
            Dim cost(n, k) As Double
            For i As Integer = 1 To n
                For j As Integer = 1 To k
                    cost(i, j) = Double.MaxValue
                Next
            Next
            For i As Integer = 1 To n
                Dim s1 As Double = 0, s2 As Double = 0, w As Double = 0
                For m As Integer = i To 1 Step -1
                    Dim v As Double = values(m - 1), c As Double = counts(m - 1)
                    s1 += v * c : s2 += v * v * c : w += c
                    Dim variance As Double = s2 - s1 * s1 / w
                    For j As Integer = 2 To k
                        If m > 1 AndAlso cost(m - 1, j - 1) < Double.MaxValue AndAlso cost(i, j) >= variance + cost(m - 1, j - 1) Then
                            lower(i, j) = m
                            cost(i, j) = variance + cost(m - 1, j - 1)
                        End If
                    Next
                    If m = 1 Then
                        lower(i, 1) = 1
                        cost(i, 1) = variance
                    End If
                Next
            Next
            Dim result(k) As Double
            result(0) = values(0)
            result(k) = values(n - 1)
            Dim last As Integer = n
            For j As Integer = k To 2 Step -1
                Dim start As Integer = lower(last, j)
                result(j - 1) = values(start - 2)
                last = start - 1
            Next
            Return result
        End Function
    End Class

    ''' <summary>Breaks at fixed steps of DefaultInterval from the minimum; with none set, the range over the class count.</summary>
    Public Class DefinedInterval
        Inherits Classifier
        Public Sub New()
            MyBase.New("{A4A1B6C2-6F1B-4E1D-9C6B-3D2E7B1A0F40}")
        End Sub
        ''' <summary>
        ''' This stub has no interval setting of its own, so the step is always the range divided by
        ''' the class count: values 0 to 40 in 4 classes give 0, 10, 20, 30, 40. ArcObjects'
        ''' DefinedInterval instead takes its step from IIntervalRange.DefaultInterval and leaves
        ''' the class count to follow from it.
        ''' </summary>
        Protected Overrides Function Compute(ByVal numClasses As Integer) As Double()
            Dim lo As Double = values(0), hi As Double = values(values.Length - 1)
            Dim stepSize As Double = (hi - lo) / numClasses
            Dim result As New List(Of Double) From {lo}
            Do While result(result.Count - 1) < hi
                result.Add(Math.Min(hi, result(result.Count - 1) + stepSize))
            Loop
            Return result.ToArray()
        End Function
    End Class

    ''' <summary>Breaks at DeviationInterval standard deviations about the mean.</summary>
    Public Class StandardDeviation
        Inherits Classifier
        Implements IDeviationInterval
        Public Sub New()
            MyBase.New("{5B0F2D1E-8C3A-4F6B-A2D4-7E9C1B3F5A60}")
        End Sub
        Public Property Mean() As Double Implements IDeviationInterval.Mean
        Public Property StandardDev() As Double Implements IDeviationInterval.StandardDev
        Public Property DeviationInterval() As Double = 1 Implements IDeviationInterval.DeviationInterval
        Protected Overrides Function Compute(ByVal numClasses As Integer) As Double()
            Dim lo As Double = values(0), hi As Double = values(values.Length - 1)
            Dim result As New List(Of Double) From {lo}
            Dim edge As Double = Mean - StandardDev * DeviationInterval * Math.Floor((numClasses - 1) / 2.0)
            Do While result.Count < numClasses AndAlso edge < hi
                If edge > lo Then result.Add(edge)
                edge += StandardDev * DeviationInterval
            Loop
            result.Add(hi)
            Return result.ToArray()
        End Function
    End Class

    Public Class QuantileClass
        Inherits Quantile
    End Class
    Public Class EqualIntervalClass
        Inherits EqualInterval
    End Class
    Public Class NaturalBreaksClass
        Inherits NaturalBreaks
    End Class
    Public Class DefinedIntervalClass
        Inherits DefinedInterval
    End Class

End Namespace
