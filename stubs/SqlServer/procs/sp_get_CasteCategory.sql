-- Caste categories for RegNrlT's category list (column 0).
SELECT Category FROM sr_castecategory;
