Imports Microsoft.Win32
Imports ZenvaVex

''' <summary>
''' The public calls of edtRegistryD, under a key of the tests' own.
''' </summary>
Public Class RegistryTests
    Implements IDisposable

    ''' <summary>
    ''' A key under HKCU used only by these tests and deleted after each one, so no state carries
    ''' between tests.
    ''' </summary>
    Private Const KEY As String = "ZenvaVexRegistryTests"
    Private m_objRegistry As New edtRegistryD

    Public Sub Dispose() Implements IDisposable.Dispose
        Registry.CurrentUser.DeleteSubKeyTree(KEY, False)
    End Sub

    <Fact>
    Public Sub ValuesWrittenReadBackMissingOnesAreNothingOrZero()
        ' Each setter call returns True on success; the byte array is written directly through
        ' Microsoft.Win32.
        Assert.True(m_objRegistry.gfnc_blnSetRegistry(KEY, "String", "文字"))
        Assert.True(m_objRegistry.gfnc_blnSetRegistry(KEY, "Strings", {"a", "b"}))
        Assert.True(m_objRegistry.gfnc_blnSetRegistry(KEY, "Integer", 42))
        Assert.True(m_objRegistry.gfnc_blnSetRegistry(KEY, "Byte", CByte(7)))
        Registry.CurrentUser.OpenSubKey(KEY, True).SetValue("Bytes", New Byte() {1, 2})

        Assert.Equal("文字", m_objRegistry.gfnc_strRegistry(KEY, "String"))
        Assert.Equal({"a", "b"}, m_objRegistry.gfnc_strRegistrys(KEY, "Strings"))
        Assert.Equal(42, m_objRegistry.gfnc_intRegistry(KEY, "Integer"))
        ' A Byte written through the setter reads back as the text 7, whereas an Integer read as
        ' text gives Nothing, as the next test shows.
        Assert.Equal("7", m_objRegistry.gfnc_strRegistry(KEY, "Byte"))
        Assert.Equal(New Byte() {1, 2}, m_objRegistry.gfnc_bytRegistry(KEY, "Bytes"))

        ' A missing value or a missing key never throws: the text, array and byte readers give
        ' Nothing, and the integer reader gives 0.
        Assert.Null(m_objRegistry.gfnc_strRegistry(KEY, "Missing"))
        Assert.Null(m_objRegistry.gfnc_strRegistry(KEY & "\Missing", "String"))
        Assert.Null(m_objRegistry.gfnc_strRegistrys(KEY, "Missing"))
        Assert.Null(m_objRegistry.gfnc_bytRegistry(KEY & "\Missing", "Bytes"))
        Assert.Equal(0, m_objRegistry.gfnc_intRegistry(KEY, "Missing"))
        Assert.Equal(0, m_objRegistry.gfnc_intRegistry(KEY & "\Missing", "Integer"))
    End Sub

    <Fact>
    Public Sub AValueOfAnotherKindReadsAsNothingOrZeroNumericTextAsItsNumber()
        ' The readers do not convert between registry kinds, except that the integer reader parses
        ' numeric text, so "17" gives 17 and "abc" gives 0.
        m_objRegistry.gfnc_blnSetRegistry(KEY, "Integer", 42)
        m_objRegistry.gfnc_blnSetRegistry(KEY, "Number", "17")
        m_objRegistry.gfnc_blnSetRegistry(KEY, "Text", "abc")
        Assert.Null(m_objRegistry.gfnc_strRegistry(KEY, "Integer"))
        Assert.Null(m_objRegistry.gfnc_strRegistrys(KEY, "Text"))
        Assert.Null(m_objRegistry.gfnc_bytRegistry(KEY, "Text"))
        Assert.Equal(17, m_objRegistry.gfnc_intRegistry(KEY, "Number"))
        Assert.Equal(0, m_objRegistry.gfnc_intRegistry(KEY, "Text"))
    End Sub

    <Fact>
    Public Sub ChildKeysAreListed()
        ' The grandchild checks that only direct children are listed; the listing order is not
        ' relied on, hence OrderBy.
        Registry.CurrentUser.CreateSubKey(KEY & "\one\grandchild").Close()
        Registry.CurrentUser.CreateSubKey(KEY & "\two").Close()
        Assert.Equal({"one", "two"}, m_objRegistry.gfnc_strRegistryKeys(KEY).OrderBy(Function(s) s))
        ' A key without children gives an empty array, while a missing key gives Nothing.
        Assert.Empty(m_objRegistry.gfnc_strRegistryKeys(KEY & "\two"))
        Assert.Null(m_objRegistry.gfnc_strRegistryKeys(KEY & "\Missing"))
    End Sub

    <Fact>
    Public Sub ValuesAndKeysAreDeletedAFailureReturnsFalse()
        m_objRegistry.gfnc_blnSetRegistry(KEY & "\Child", "Value", "x")
        ' A value can be deleted once; deleting it again, or naming a missing key, returns False.
        Assert.True(m_objRegistry.gfnc_blnDelRegistryValue(KEY & "\Child", "Value"))
        Assert.Null(m_objRegistry.gfnc_strRegistry(KEY & "\Child", "Value"))
        Assert.False(m_objRegistry.gfnc_blnDelRegistryValue(KEY & "\Child", "Value"))
        Assert.False(m_objRegistry.gfnc_blnDelRegistryValue(KEY & "\Missing", "Value"))

        ' A key that still has children cannot be deleted this way, and a leaf key can be deleted
        ' only once.
        Assert.False(m_objRegistry.gfnc_blnDelRegistrySubKey(KEY))
        Assert.True(m_objRegistry.gfnc_blnDelRegistrySubKey(KEY & "\Child"))
        Assert.False(m_objRegistry.gfnc_blnDelRegistrySubKey(KEY & "\Child"))

        ' The All variant removes the whole tree, including the test key itself, and a second call
        ' returns False.
        m_objRegistry.gfnc_blnSetRegistry(KEY & "\Child\Grandchild", "Value", "x")
        Assert.True(m_objRegistry.gfnc_blnDelRegistrySubKeyAll(KEY))
        Assert.Null(Registry.CurrentUser.OpenSubKey(KEY))
        Assert.False(m_objRegistry.gfnc_blnDelRegistrySubKeyAll(KEY))
    End Sub

    <Fact>
    Public Sub AFailureShowsABoxOnlyWhenAsked()
        ' Without the extra argument a failure raises no box; passing True shows exactly one,
        ' which is answered OK.
        Assert.Empty(Answer(Sub() m_objRegistry.gfnc_blnDelRegistrySubKeyAll(KEY & "\Missing")))
        Dim lstBoxes As List(Of String) = Answer(Sub() Assert.False(m_objRegistry.gfnc_blnDelRegistrySubKeyAll(KEY & "\Missing", True)), DialogResult.OK)
        Assert.Single(lstBoxes)
    End Sub

End Class
