''' <summary>Structure used to store journal entries</summary>
Friend Structure JournalEntry
    Friend ID As Int32
    Friend Profile As Bio.Profile
    Friend Cycle As Bio.Cycle
    ''' <summary>
    ''' Icon index worked out from Value through MiscFunctions on every read, so it follows any
    ''' later change to Value.
    ''' </summary>
    Friend ReadOnly Property ValueII() As Int32
        Get
            Return MiscFunctions.GetIconIndexFromValue(Value)
        End Get
    End Property
    ''' <summary>
    ''' Same mapping, applied to Prediction.
    ''' </summary>
    Friend ReadOnly Property PredictionII() As Int32
        Get
            Return MiscFunctions.GetIconIndexFromValue(Prediction)
        End Get
    End Property
    Friend StartDate As Date
    Friend Value As Double
    Friend Prediction As Double
    Friend Text As String
End Structure
