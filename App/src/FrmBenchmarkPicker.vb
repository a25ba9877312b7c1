''' <summary>
''' A window that lets the user pick a market index symbol from a categorized tree and writes the
''' chosen symbol into a text box owned by the caller. The Load handler builds the whole hierarchy
''' in code: a root node, then region nodes, then group nodes, then leaf labels of the form "symbol
''' :: description". Selecting a leaf and pressing the use button, or double-clicking, cuts the
''' symbol from the leaf label and writes it into the text box passed to the constructor. It then
''' closes the form.
''' </summary>
Public Class FrmBenchmarkPicker

    ''' <summary>
    ''' Receives the result: the click handler writes the picked symbol into this text box's Text,
    ''' so the caller sees the value on its own control.
    ''' </summary>
    Dim txtRefererence As TextBox

    ''' <summary>
    ''' The form must be built with the target text box, because the use handler reads
    ''' txtRefererence without a null check.
    ''' </summary>
    Public Sub New(ByRef argRef As TextBox)
        Me.InitializeComponent()
        Me.txtRefererence = argRef
    End Sub


    ''' <summary>
    ''' Manually build Nodes and push them onto the treeview.
    ''' This can be done from XML
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub FrmBenchmarkPicker_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' tempNode is reused for each group. Children added through it after it has been attached
        ' still appear under the region, because the tree holds that same node object.
        Dim baseNode, tempNode As TreeNode
        ' Region nodes are added to baseNode in a fixed order, and the code later reaches them by
        ' position: 0 is USA, 1 is Americas, 2 is Asia / Pacific and 3 is Europe. Inserting or
        ' reordering a region means renumbering every later Nodes(n) index.
        baseNode = New TreeNode("All benchmarks")
        'usa
        baseNode.Nodes.Add(New TreeNode("USA"))
        ' Each leaf label must begin with "^" and put a space right after the symbol. The use
        ' handler relies on both to tell leaves from groups and to cut out the symbol.
        tempNode = New TreeNode("Dow Jones")
        baseNode.Nodes(0).Nodes.Add(tempNode)
        tempNode.Nodes.Add(New TreeNode("^DJA :: Dow Jones Composite Index / 65 Composite"))
        tempNode.Nodes.Add(New TreeNode("^DJI :: Dow Jones Industrial Average Index / 30 Industrials"))
        tempNode.Nodes.Add(New TreeNode("^DJT :: Dow Jones Transportation Average / 20 Transportation"))
        tempNode.Nodes.Add(New TreeNode("^DJU :: Dow Jones Utilities Index / 15 Utilities"))

        tempNode = New TreeNode("NYSE")
        baseNode.Nodes(0).Nodes.Add(tempNode)
        tempNode.Nodes.Add(New TreeNode("^NYA :: New York Composite Index"))
        tempNode.Nodes.Add(New TreeNode("^NIN :: NYSE International 100"))
        tempNode.Nodes.Add(New TreeNode("^NTM :: NYSE TMT"))
        tempNode.Nodes.Add(New TreeNode("^NUS :: NYSE US 100"))
        tempNode.Nodes.Add(New TreeNode("^NWL :: NYSE World Leaders"))

        tempNode = New TreeNode("NASDAQ")
        baseNode.Nodes(0).Nodes.Add(tempNode)

        tempNode.Nodes.Add(New TreeNode("^IXBK :: NASDAQ Banks"))
        tempNode.Nodes.Add(New TreeNode("^NBI :: NASDAQ Biotechnology"))
        tempNode.Nodes.Add(New TreeNode("^IXIC :: NASDAQ Composite"))
        tempNode.Nodes.Add(New TreeNode("^IXK :: NASDAQ Computer"))
        tempNode.Nodes.Add(New TreeNode("^IXF :: NASDAQ Financial 100"))
        tempNode.Nodes.Add(New TreeNode("^IXID :: NASDAQ Industrial"))
        tempNode.Nodes.Add(New TreeNode("^IXIS :: NASDAQ Insurance"))
        tempNode.Nodes.Add(New TreeNode("^IXQ :: NASDAQ NNM Composite"))
        tempNode.Nodes.Add(New TreeNode("^IXFN :: NASDAQ Other Finance"))
        tempNode.Nodes.Add(New TreeNode("^IXUT :: NASDAQ Telecommunications"))
        tempNode.Nodes.Add(New TreeNode("^IXTR :: NASDAQ Transportation"))
        tempNode.Nodes.Add(New TreeNode("^NDX :: NASDAQ 100"))

        tempNode = New TreeNode("S&P")
        baseNode.Nodes(0).Nodes.Add(tempNode)
        tempNode.Nodes.Add(New TreeNode("^OEX :: S&P 100 Index"))
        tempNode.Nodes.Add(New TreeNode("^MID :: S&P Midcap Index"))
        tempNode.Nodes.Add(New TreeNode("^GSPC :: S&P 500 Index"))
        tempNode.Nodes.Add(New TreeNode("^SML :: S&P 600 SmallCap"))
        tempNode.Nodes.Add(New TreeNode("^SPSUPX :: 1500 SuperComp"))

        tempNode = New TreeNode("Other")
        baseNode.Nodes(0).Nodes.Add(tempNode)
        tempNode.Nodes.Add(New TreeNode("^XAX :: AMEX Composite"))
        tempNode.Nodes.Add(New TreeNode("^IIX :: AMEX Internet"))
        tempNode.Nodes.Add(New TreeNode("^NWX :: AMEX Networking"))
        tempNode.Nodes.Add(New TreeNode("^XMI :: Major Market"))
        tempNode.Nodes.Add(New TreeNode("^PSE :: Pacific Exchange Technology"))
        tempNode.Nodes.Add(New TreeNode("^SOXX :: Philadelphia Semiconductor"))
        tempNode.Nodes.Add(New TreeNode("^RUI :: Russell 1000"))
        tempNode.Nodes.Add(New TreeNode("^RUT :: Russell 2000"))
        tempNode.Nodes.Add(New TreeNode("^RUA :: Russell 3000"))
        tempNode.Nodes.Add(New TreeNode("^DOT :: TSC Internet"))
        tempNode.Nodes.Add(New TreeNode("^DWC :: Wilshire 5000 TOT"))

        tempNode = New TreeNode("Treasury")
        baseNode.Nodes(0).Nodes.Add(tempNode)
        tempNode.Nodes.Add(New TreeNode("^TYX :: 30-Year Bond"))
        tempNode.Nodes.Add(New TreeNode("^TNX :: 10-Year Note"))
        tempNode.Nodes.Add(New TreeNode("^FVX :: 5-Year Note"))
        tempNode.Nodes.Add(New TreeNode("^IRX :: 13-Week Bill"))

        tempNode = New TreeNode("Commodities")
        baseNode.Nodes(0).Nodes.Add(tempNode)

        tempNode.Nodes.Add(New TreeNode("^DJS2 :: Dow Jones Industrial Average Settle"))
        tempNode.Nodes.Add(New TreeNode("^DJC :: Dow Jones AIG Commodity"))
        tempNode.Nodes.Add(New TreeNode("^XAU :: Philadelphia Gold & Silver"))
        baseNode.Nodes(0).Expand()

        'america
        baseNode.Nodes.Add(New TreeNode("Americas"))

        ' Under Americas the leaves hang directly off the region with no group level, so here
        ' tempNode is the leaf itself.
        tempNode = New TreeNode("^MERV :: MerVal - Argentina")
        baseNode.Nodes(1).Nodes.Add(tempNode)

        tempNode = New TreeNode("^BVSP :: Bovespa - Brazil ")
        baseNode.Nodes(1).Nodes.Add(tempNode)

        tempNode = New TreeNode("^GSPTSE :: S&P TSX Composite - Canada")
        baseNode.Nodes(1).Nodes.Add(tempNode)

        tempNode = New TreeNode("^MXX :: IPC - Mexico")
        baseNode.Nodes(1).Nodes.Add(tempNode)

        ' ^GSPC is also listed under USA / S&P. Picking either node yields the same text "^GSPC".
        tempNode = New TreeNode("^GSPC :: 500 Index - United States")
        baseNode.Nodes(1).Nodes.Add(tempNode)

        baseNode.Nodes(1).Expand()
        'asia     
        baseNode.Nodes.Add(New TreeNode("Asia / Pacific"))

        ' Asia / Pacific has a group level like USA, so these leaves go under tempNode rather than
        ' directly under the region.
        tempNode = New TreeNode("Major World Indices")

        baseNode.Nodes(2).Nodes.Add(tempNode)

        tempNode.Nodes.Add(New TreeNode("^SSEC :: Shanghai Composite - China"))
        tempNode.Nodes.Add(New TreeNode("^HSI :: Hang Seng - Hong Kong"))
        tempNode.Nodes.Add(New TreeNode("^BSESN :: BSE 30 - India"))
        tempNode.Nodes.Add(New TreeNode("^JKSE :: Jakarta Composite - Indonesia"))
        tempNode.Nodes.Add(New TreeNode("^KLSE :: KLSE Composite - Malaysia"))
        tempNode.Nodes.Add(New TreeNode("^N225 :: Nikkei 225 - Japan "))
        tempNode.Nodes.Add(New TreeNode("^NZ50 :: NZSE 50 - New Zealand "))
        tempNode.Nodes.Add(New TreeNode("^STI :: Straits Times - Singapore"))
        tempNode.Nodes.Add(New TreeNode("^KS11 :: Seoul Composite - South Korea"))
        tempNode.Nodes.Add(New TreeNode("^TWII :: Taiwan Weighted - Taiwan"))

        tempNode = New TreeNode("ASX 200 GICS Sectors")
        baseNode.Nodes(2).Nodes.Add(tempNode)
        ' The padding spaces after these symbols do not reach the result, since the symbol ends at
        ' the first space in the label.
        tempNode.Nodes.Add(New TreeNode("^AXEJ   :: S&P ASX 200 Energy"))
        tempNode.Nodes.Add(New TreeNode("^AXMJ   :: S&P ASX 200 Materials"))
        tempNode.Nodes.Add(New TreeNode("^AXNJ   :: S&P ASX 200 Industrials"))
        tempNode.Nodes.Add(New TreeNode("^AXDJ   :: S&P ASX 200 Consumer Discretionary"))
        tempNode.Nodes.Add(New TreeNode("^AXSJ   :: S&P ASX 200 Consumer Staples"))
        tempNode.Nodes.Add(New TreeNode("^AXHJ   :: S&P ASX 200 Health Care"))
        tempNode.Nodes.Add(New TreeNode("^AXFJ   :: S&P ASX 200 Financials"))
        tempNode.Nodes.Add(New TreeNode("^AXIJ   :: S&P ASX 200 Information Technology"))
        tempNode.Nodes.Add(New TreeNode("^AXTJ   :: S&P ASX 200 Telecommunication Services"))
        tempNode.Nodes.Add(New TreeNode("^AXUJ   :: S&P ASX 200 Utilities"))
        tempNode.Nodes.Add(New TreeNode("^AXPJ   :: S&P ASX 200 Property Trusts"))
        tempNode.Nodes.Add(New TreeNode("^AXXJ   :: S&P ASX 200 Financial-x-Property Trusts"))

        tempNode = New TreeNode("ASX Indices")
        baseNode.Nodes(2).Nodes.Add(tempNode)

        tempNode = New TreeNode("NZX Indices")
        baseNode.Nodes(2).Nodes.Add(tempNode)
        baseNode.Nodes(2).Expand()

        'Europe 

        baseNode.Nodes.Add(New TreeNode("Europe"))
        baseNode.Nodes(3).Expand()
        'add to tree
        Me.trvBenchmarks.Nodes.Add(baseNode)
        baseNode.Expand()

    End Sub


    ''' <summary>
    ''' Use the selected benchmark
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnUseSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUseSelected.Click
        ' If nothing is selected, the user is told so and the form stays open.
        If (trvBenchmarks.SelectedNode Is Nothing) Then
            MessageBox.Show("Please select a benchmark from above.", "No benchmark selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If


        ' Only leaf labels start with "^". Region and group names such as "USA" or "Dow Jones"
        ' fall to the Else branch, which shows an error and leaves the form open.
        If (trvBenchmarks.SelectedNode.Text.StartsWith("^") = True) Then
            Dim reference As String = (trvBenchmarks.SelectedNode.Text)

            ' Every "^" label built in the Load handler contains a space, so spacePosition is not
            ' -1 for any of them. A new leaf without a space would make Substring throw.
            Dim spacePosition As Integer = reference.IndexOf(" ")

            ' Example: for "^DJI :: Dow Jones Industrial Average Index / 30 Industrials", the
            ' first space is at index 4, so Substring(0, 4) gives "^DJI".
            Dim selection As String = trvBenchmarks.SelectedNode.Text.Substring(0, spacePosition)
            'Populate textbox
            txtRefererence.Text = selection
            'close form
            Me.Close()
        Else
            MessageBox.Show("Your current selection is not a benchmark." & vbNewLine & vbNewLine & "Please select a benchmark from above.", "Not a benchmark", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If

    End Sub

    ''' <summary>
    ''' Exit writes nothing to the text box. It only sets DialogResult to No, which closes the form
    ''' when it was opened with ShowDialog.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.DialogResult = Windows.Forms.DialogResult.No

    End Sub

    ''' <summary>
    ''' A double-click runs the same checks as the use button. Passing Nothing for sender and e is
    ''' harmless, since that handler reads neither argument. Double-clicking a group node therefore
    ''' shows the "Not a benchmark" message.
    ''' </summary>
    Private Sub trvBenchmarks_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles trvBenchmarks.DoubleClick
        Me.btnUseSelected_Click(Nothing, Nothing)
    End Sub

End Class
