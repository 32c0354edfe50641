-- Sales: the order amount per customer and employee, one column per year.
ALTER TABLE <!TABLE_NAME/> ADD CustomerID varchar(5), ADD EmployeeID int<!FOREACH_INTERVAL/>, ADD [<!INTERVAL_NAME/>] decimal(18,2)<!NEXT/>
GO
INSERT INTO <!TABLE_NAME/> (SummaryID, CustomerID, EmployeeID<!FOREACH_INTERVAL/>, [<!INTERVAL_NAME/>]<!NEXT/>)
SELECT <!SUMMARY_ID/>, CustomerID, EmployeeID<!FOREACH_INTERVAL/>, SUM(CASE WHEN YEAR(OrderDate) = <!INTERVAL_ID/> THEN Amount ELSE 0 END)<!NEXT/>
FROM Orders GROUP BY CustomerID, EmployeeID
<!CUBE(dimension|Customer|CustomerID|FactSales|Customers|Country|Fact Sales)/>
<!CUBE(dimension|Employee|EmployeeID|FactSales|Employees||Fact Sales)/>
<!FOREACH_INTERVAL/><!CUBE(measure|<!INTERVAL_NAME/>|FactSales|Fact Sales|#,#.00|sum)/>
<!NEXT/><!CUBE(custom measure|Order Lines)/>
<!CUBE(calcmember|Growth|[Measures].[Sales1998] - [Measures].[Sales1997]|#,#.00)/>
GO
